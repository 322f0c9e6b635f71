' Handles compiler errors about a missing assembly. It reads the assembly name from the error
' text. If the project has no reference by that name, it adds one flagged as manually added and
' reconverts the project file. It also asks for a recompile.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler

Public MustInherit Class VBCompilerErrorMissingAssembly
	Inherits VBCompilerError

	Public Sub New()
	End Sub

	Public Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		MyBase.New(ce, project)
	End Sub

	Public Overrides Sub FixCompilerError()
		Try
			Dim AssemblyName As String = Me.AssemblyName()
			If Project.References.ContainsAssemblyNamed(AssemblyName) = False Then
				Dim ar As New AssemblyReference
				ar.AssemblyName = AssemblyName
				ar.Name = ar.AssemblyName
				ar.ManuallyAdded = True
				ar.Project = Me.Project
				Project.References.Add(ar)
				Project.ConvertProjectFile()
			End If
		Catch e As Exception
			HandleException(e)
		End Try
	End Sub

	Private Function AssemblyName() As String
		Dim indx As Integer
		indx = InStr(ErrorText, "'")
		If indx = 0 Then
			Return ""
		Else
			' Takes the first space-separated word after the first apostrophe and drops quotes,
			' commas and one trailing period, e.g. text ending in 'System.Data'. yields
			' System.Data.
			Dim AsmName As String = Split(Mid(Me.ErrorText, indx + 1), " ")(0)
			AsmName = Replace(AsmName, "'", "")
			AsmName = Replace(AsmName, ",", "")
			If AsmName.Length > 0 Then
				If Right(AsmName, 1) = "." Then
					AsmName = Left(AsmName, AsmName.Length - 1)
				End If
			End If
			Return AsmName
		End If
	End Function

	Public Overrides Function ShouldRecompile() As Boolean
		Return True
	End Function

End Class
