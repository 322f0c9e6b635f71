' Wraps a CodeDom compiler error raised for a VB project and ties it back to the converted source.
' The constructor maps the compiler's line number to a logical line of the file and keeps that
' line's text. Insert writes the error and that text out with the project and file ids, and
' SaveToLogicalLine attaches the error to the matched line. Subclasses override ShouldReport,
' ShouldRecompile and FixCompilerError, which here do nothing or return False.
Imports System
Imports System.CodeDom
Imports System.CodeDom.Compiler

Public MustInherit Class VBCompilerError
	Inherits CompilerErrorAbstract

	Protected Sub New()
	End Sub

	Protected Sub New(ByVal ce As System.CodeDom.Compiler.CompilerError, ByVal project As VBProjectFile)
		MyBase.New(ce, project)
		' Errors with no positive line number, or with no resolved VBFile, keep no logical line
		' and no line text.
		If ce.Line > 0 Then
			If Not VBFile Is Nothing Then
				Dim VBLineNbr As Integer
				Dim CompilerLineNbr As Integer
                Dim collenum As IEnumerator
				' OriginalLineNbr maps each VB line number to a compiler line number, so the
				' search runs over its values. The first entry in enumeration order whose value
				' equals ce.Line ends the search.
				collenum = VBFile.OriginalLineNbr.Keys.GetEnumerator
				Do While collenum.MoveNext
					VBLineNbr = CType(collenum.Current, Integer)
					CompilerLineNbr = VBFile.OriginalLineNbr.Item(VBLineNbr)
					If CompilerLineNbr = ce.Line Then
                        Dim ll As LogicalLine
                        Dim lllenum As IEnumerator
						lllenum = VBFile.AllLogicalLines.Contents.GetEnumerator
						Do While lllenum.MoveNext
							ll = CType(lllenum.Current, LogicalLine)
							' Logical lines are matched on OriginalLineNumber against the compiler
							' line number, not the VB key. If none matches, the constructor still
							' stops and m_LogicalLine stays Nothing.
							If ll.OriginalLineNumber = CompilerLineNbr Then
								m_LogicalLine = ll
								m_LineText = ll.Text
								Exit Sub
							End If
						Loop
						Exit Sub
					End If
				Loop
			End If
		End If
	End Sub

	Public Overridable Function ShouldReport() As Boolean
        Return False
	End Function

	Public Overridable Function ShouldRecompile() As Boolean
        Return False
	End Function

	Public Overridable Sub FixCompilerError()
	End Sub

	Private m_LogicalLine As LogicalLine
	Public Overrides Function LogicalLine() As LogicalLine
		Return m_LogicalLine
	End Function

    Public Overrides Function ShouldIgnore() As Boolean
        Return False
    End Function

	Protected Function InApplicationDesignerVBFile() As Boolean
		Dim FilePathParts() As String
		' Takes the last backslash-separated part of the error's path, so a path ending in \My
		' Project\Application.Designer.vb matches. The comparison is case-sensitive.
		FilePathParts = Split(Me.CompilerError.FileName, "\")
		If FilePathParts(UBound(FilePathParts)) = "Application.Designer.vb" Then
			InApplicationDesignerVBFile = True
		Else
			InApplicationDesignerVBFile = False
		End If
	End Function

	Public Overrides Sub Insert()
		Try
			' A missing project or file is written with id 0 instead of failing. Any exception
			' from the insert goes to HandleException rather than propagating.
			Dim projectid As Integer = 0
			Dim vbfileid As Integer = 0
			If Not Project Is Nothing Then
				projectid = Project.Id
			End If
			If Not Me.VBFile Is Nothing Then
				vbfileid = VBFile.Id
			End If
            InsertVBCompilerError(projectid, vbfileid, CompilerError.Column, CompilerError.ErrorNumber, CompilerError.ErrorText, CompilerError.FileName, CompilerError.IsWarning, CompilerError.Line, LineText)
		Catch e As Exception
			HandleException(e)
		End Try
	End Sub

	Public Sub SaveToLogicalLine()
		' Creates the line's error list on first use. Errors with no matched logical line are not
		' saved.
		If Me.LogicalLine Is Nothing = False Then
			If LogicalLine.VBCompilerErrors Is Nothing Then
				LogicalLine.VBCompilerErrors = New ArrayList
			End If
			LogicalLine.VBCompilerErrors.Add(Me)
		End If
	End Sub

End Class
