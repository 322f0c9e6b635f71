''' <summary>
''' A sealed CompilerError that hands construction to its base class, answers True when asked
''' whether it is the default error, and always reports the error number "XXXXXX".
''' </summary>
Public NotInheritable Class DefaultCompilerError
    Inherits CompilerError

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        MyBase.New(ce, project)
    End Sub

    Public Overrides Function IsDefaultCompilerError() As Boolean
        Return True
    End Function

    Public Overrides Function ErrorNumber() As String
        Return "XXXXXX"
    End Function
End Class
