''' <summary>
''' A sealed compiler error that reports itself as the default kind and always gives one fixed error
''' number.
''' </summary>
Public NotInheritable Class DefaultCompilerError
    Inherits CompilerError

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ce As System.CodeDom.Compiler.CompilerError, project As VBProjectFile)
        MyBase.New(ce, project)
    End Sub

    Public Overrides Function IsDefaultCompilerError() As Boolean
        Return True
    End Function

    Public Overrides Function ErrorNumber() As String
        ' Every instance returns this same constant, whichever constructor built it.
        Return "XXXXXX"
    End Function
End Class
