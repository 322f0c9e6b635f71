' Abstract keyword-token base that adds nothing beyond a protected parameterless constructor.
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports Microsoft.CSharp

Public MustInherit Class VbConstantToken
Inherits KeywordToken
Protected Sub New()
End Sub
End Class
