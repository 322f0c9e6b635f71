''' <summary>
''' Declares a class accessible only within its assembly, with no members here.
''' </summary>
Friend Class EvaluateForm

End Class
