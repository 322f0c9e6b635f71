' Base for Option Strict compiler errors. They keep the inherited logical-line mapping but
' override ShouldReport to return False, the same as the default.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler

Public MustInherit Class VBCompilerErrorOptionStrict
	Inherits VBCompilerError

	Public Sub New()
	End Sub

	Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		MyBase.New(ce, project)
	End Sub

	Public Overrides Function ShouldReport() As Boolean
        Return False
	End Function

End Class
