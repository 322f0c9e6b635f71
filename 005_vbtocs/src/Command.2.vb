Public Class Command
    Public Action As String
    Public Sub New(ByVal _Action As String)
        Action = _Action
    End Sub

    Public Sub New()
        Action = ""
    End Sub

End Class
