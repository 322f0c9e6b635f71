''' <summary>
''' Friend access limits this form class to its own assembly; it defines no behavior here.
''' </summary>
Friend Class frmEvaluateTargetTypes

End Class
