' Base for compiler warnings that passes the compiler error and project straight to
' VBCompilerError and adds no behaviour.
Imports System.CodeDom
Imports System.CodeDom.Compiler

Public MustInherit Class VBCompilerWarning
	Inherits VBCompilerError

	Public Sub New()
	End Sub

	Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		MyBase.New(ce, project)
	End Sub

End Class
