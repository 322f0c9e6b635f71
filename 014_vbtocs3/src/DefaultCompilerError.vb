' Wraps a framework compiler error and its project as a default error, which reports the same
' error number whatever the wrapped error.
Imports System.CodeDom.Compiler

Public NotInheritable Class DefaultCompilerError
	Inherits CompilerError
	Public Sub New()
	End Sub
	Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		MyBase.New(ce, project)
	End Sub
	
	Public Overrides Function IsDefaultCompilerError() As Boolean
		Return True
	End Function
	
	''' <summary>
	''' Returns one constant string, so this number never tells one default error from another.
	''' </summary>
	Public Overrides Function ErrorNumber() As String
		Return "XXXXXX"
	End Function

End Class
