' Wraps a CodeDom compiler error together with its project, marks it as a default error, and
' reports one fixed error number.
Imports System.CodeDom.Compiler

Public NotInheritable Class DefaultCompilerError
	Inherits CompilerError

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The base constructor receives both the CodeDom error and its project.
    ''' </summary>
    Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
        MyBase.New(ce, project)
    End Sub

    Public Overrides Function IsDefaultCompilerError() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Every instance returns this same number, whatever error it wraps.
    ''' </summary>
    Public Overrides Function ErrorNumber() As String
        Return "XXXXXX"
    End Function
End Class
