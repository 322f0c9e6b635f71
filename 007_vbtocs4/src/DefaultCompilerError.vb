''' <summary>
''' CompileError which isn't parsed by the sharplangparser.
''' </summary>
Public NotInheritable Class DefaultCompilerError
    Inherits CompilerError

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always answers True, so callers can tell this kind of error apart from other compiler
    ''' errors.
    ''' </summary>
    Public Overloads Overrides Function IsDefaultCompilerError() As Boolean
        Return True
    End Function

    Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        MyBase.New(ce, project)
    End Sub

    ''' <summary>
    ''' Gives the same fixed code for every instance rather than one read from the wrapped error.
    ''' </summary>
    Public Overloads Overrides Function ErrorNumber() As String
        Return "XXXXXX"
    End Function

End Class
