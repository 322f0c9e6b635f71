' Fills and lays out the detail panes of the conversion results form for three kinds of listed
' items (problems, notes and compiler errors), and links the two code editors so that picking a
' line in one highlights and scrolls to its matching lines in the other. List selection handlers
' read the selected DataRow by column position, fill a message label, a title link and two small
' snippet editors, then call the matching Arrange method to restack the controls. Resize,
' visibility and splitter events re-run those Arrange methods too. Go-to handlers call ShowFile
' and ScrollToLine, then SourceLineSelected or ReportLineSelected. Those two methods share the
' _isRecheck and _isConverting2 flags, so a call made while the other is still working returns at
' once instead of re-entering.
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmProjectConversionResults
	Inherits Form

	''' <summary>
	''' Sizes the problem code editor to its panel and makes the message label the same width and
	''' tall enough for its text. It then stacks the controls top to bottom with
	''' modVbtocs.VerticallyStack. The help link goes beside the option check when that check is
	''' visible, and under the message label when it is not.
	''' </summary>
	Private Sub ArrangeProblemDetails()
		Dim ctlEditor As SyntaxEditor
		ctlEditor = GetProblemCodeEditor()
		' The 10 px kept back leaves a margin, so an editor in a 400 px wide panel gets a width of
		' 390.
		ctlEditor.Width = GetProblemSplit().Panel2.ClientSize.Width - 10

		GetProblemMessageLabel().Width = GetProblemCodeEditor().Width
		' The 5 px added to the measured height leaves a little room under the text before the
		' next stacked control.
		GetProblemMessageLabel().Height = modVbtocs.FindLabelHeight(GetProblemMessageLabel()) + 5
		modVbtocs.VerticallyStack(GetProblemMessageLabel(), 10, GetProblemCodeCheck(), 1, GetProblemCodeEditor(), GetProblemOptionCheck())
		If GetProblemOptionCheck().Visible Then
			GetHelpLinkLabel().Top = GetProblemOptionCheck().Top
			GetHelpLinkLabel().Left = GetProblemOptionCheck().Left + GetProblemOptionCheck().Width + 5
		Else
			GetHelpLinkLabel().Top = GetProblemMessageLabel().Top + GetProblemMessageLabel().Height + 5
			GetHelpLinkLabel().Left = GetProblemOptionCheck().Left
		End If
	End Sub
	Private Sub ProblemLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelViewErrorDetail.LinkClicked
		OpenProblem()
	End Sub
	''' <summary>
	''' Opens a modal problem window for the selected row, using column 0 as the item id together
	''' with the form's ProjectId; it does nothing when no row is selected.
	''' </summary>
	Private Sub OpenProblem()
		Dim dr As DataRow
		dr = GetSelectedProblemRow()
		If dr Is Nothing Then Exit Sub

		Dim ViewId As Integer = dr(0)

		Dim frm As New frmProblem(ProjectId, ViewId)
		frm.ShowDialog()
	End Sub
	Private Sub NoteLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsListView.DoubleClick
		GoToNoteLocation()
	End Sub
	''' <summary>
	''' Reads columns 4, 6, 9 and 10 of the selected note row. ShowFile loads the file these
	''' identify, and the method then jumps to the location, preferring column 6 in the source
	''' editor over column 4 in the report editor.
	''' </summary>
	Private Sub GoToNoteLocation()
		Dim dr As DataRow
		dr = GetSelectedNoteRow()
		If dr Is Nothing Then Exit Sub

		Dim CodeLine As Integer
		Dim ConvertedCodeLine As Integer
		Dim ConvertedLine As String
		Dim ConvertedCodeLineLineNumber As Integer
		CodeLine = dr(4)
		ConvertedCodeLine = dr(6)
		ConvertedLine = dr(9)
		ConvertedCodeLineLineNumber = dr(10)

		ShowFile(ConvertedLine, ConvertedCodeLineLineNumber)

		If ConvertedCodeLine >= 1 Then
			ScrollToLine(GetSourceEditor(), ConvertedCodeLine - 1)
			SourceLineSelected(ConvertedCodeLine)
		ElseIf CodeLine >= 1 Then
			ScrollToLine(GetReportEditor(), CodeLine - 1)
			ReportLineSelected(CodeLine)
		End If

	End Sub
	''' <summary>
	''' Fills the note detail pane from the selected row: column 8 is the message (DBNull becomes
	''' empty), column 2 is appended to a resource prefix for the title, and column 1 picks the
	''' icon. Column 7 goes in the converted snippet editor, numbered from column 6. Column 5 goes
	''' in the source snippet editor, numbered from column 4.
	''' </summary>
	Private Sub ShowNoteDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsListView.SelectedIndexChanged
		Dim dr As DataRow = GetSelectedNoteRow()
		If dr Is Nothing Then Exit Sub

		GetNoteMessageLabel().Text = IIf(IsDBNull(dr(8)), String.Empty, dr(8))
		GetNoteMessageLabel().Visible = True
		GetNoteHelpLink().Visible = True
		GetNoteOptionCheck().Visible = True
		GetNoteTitleLink().Text = StringResources.GetString(730035800) & dr(2)
		GetNoteTitleLink().ImageIndex = GetImageIndex(dr(1))
		GetNoteTitleLink().Visible = True

		Dim CodeLine As Integer
		Dim ConvertedLine As String
		Dim ConvertedCodeLineLineNumber As Integer

		CodeLine = dr(4)
		ConvertedLine = dr(5)
		ConvertedCodeLineLineNumber = dr(6)

		Dim ConvertedCode As String
		ConvertedCode = dr(7)
		' A zero line number hides that snippet editor with its check and caption. The option
		' check shown above is hidden again here, so it stays visible only when a converted line
		' exists.
		If ConvertedCodeLineLineNumber <> 0 Then
			GetNoteConvertedEditor().Text = ConvertedCode
			' Numbering the snippet's first line with the file line makes the margin show the real
			' position; column 6 = 42 shows 42 rather than 1.
			GetNoteConvertedEditor().Document.Lines(0).CustomLineNumber = ConvertedCodeLineLineNumber
			GetNoteConvertedEditor().LineNumberMarginVisible = True
			GetNoteConvertedEditor().Visible = True
			GetNoteConvertedCheck().Visible = True
			GetNoteOptionCheck().Visible = True
			GetNoteConvertedCaption().Visible = True
		Else
			GetNoteConvertedEditor().Visible = False
			GetNoteConvertedCheck().Visible = False
			GetNoteOptionCheck().Visible = False
			GetNoteConvertedCaption().Visible = False
		End If

		If CodeLine <> 0 Then
			GetNoteSourceEditor().Text = ConvertedLine
			GetNoteSourceEditor().Document.Lines(0).CustomLineNumber = CodeLine
			GetNoteSourceEditor().LineNumberMarginVisible = True
			GetNoteSourceEditor().Visible = True
			GetNoteSourceCheck().Visible = True
		Else
			GetNoteSourceEditor().Visible = False
			GetNoteSourceCheck().Visible = False
		End If
		' The arrange step has to run last, because VerticallyStack places controls only after
		' their visibility has been decided.
		ArrangeNoteDetails()
	End Sub
	''' <summary>
	''' Same layout as the problem pane, except that the help link always takes the option check's
	''' Top, even when the check is hidden, and moves left to the check's Left in that case.
	''' </summary>
	Private Sub ArrangeNoteDetails()
		Dim ctlEditor As SyntaxEditor
		ctlEditor = GetNoteConvertedEditor()
		ctlEditor.Width = GetNoteSplit().Panel2.ClientSize.Width - 10

		GetNoteSourceEditor().Width = GetNoteConvertedEditor().Width
		GetNoteMessageLabel().Width = GetNoteConvertedEditor().Width
		GetNoteMessageLabel().Height = modVbtocs.FindLabelHeight(GetNoteMessageLabel()) + 5
		modVbtocs.VerticallyStack(GetNoteMessageLabel(), 10, GetNoteConvertedCheck(), 1, GetNoteConvertedEditor(), GetNoteSourceCheck(), 1, _
		  GetNoteSourceEditor(), GetNoteOptionCheck())
		GetNoteHelpLink().Top = GetNoteOptionCheck().Top
		If GetNoteOptionCheck().Visible Then
			GetNoteHelpLink().Left = GetNoteOptionCheck().Left + GetNoteOptionCheck().Width + 5
		Else
			GetNoteHelpLink().Left = GetNoteOptionCheck().Left
		End If

	End Sub
	Private Sub NoteLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
		OpenNote()
	End Sub
	''' <summary>
	''' Opens a modal note window for the selected row's id in column 0 with the form's ProjectId;
	''' it does nothing when no row is selected.
	''' </summary>
	Private Sub OpenNote()
		Dim dr As DataRow
		dr = GetSelectedNoteRow()
		If dr Is Nothing Then Exit Sub

		Dim ViewId As Integer = dr(0)

		Dim frm As New frmNote(ProjectId, ViewId)
		frm.ShowDialog()
	End Sub
	Private Sub CompilerErrorLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoListView.DoubleClick
		GoToCompilerErrorLocation()
	End Sub
	''' <summary>
	''' Works like GoToNoteLocation, but compiler error rows keep the line numbers in columns 5 and
	''' 7 and the file text in column 9. DBNull in those columns becomes 0 or empty, so that
	''' location is treated as absent. Any exception goes to HandleException instead of escaping the
	''' event handler.
	''' </summary>
	Private Sub GoToCompilerErrorLocation()
		Try
			Dim dr As DataRow
			dr = GetSelectedCompilerErrorRow()
			If dr Is Nothing Then Exit Sub

			Dim CodeLine As Integer
			Dim ConvertedCodeLine As Integer
			Dim ConvertedLine As String
			Dim ConvertedCodeLineLineNumber As Integer
			CodeLine = IIf(IsDBNull(dr(5)), 0, dr(5))
			ConvertedCodeLine = IIf(IsDBNull(dr(7)), 0, dr(7))
			ConvertedLine = IIf(IsDBNull(dr(9)), String.Empty, dr(9))
			ConvertedCodeLineLineNumber = dr(10)

			ShowFile(ConvertedLine, ConvertedCodeLineLineNumber)

			If ConvertedCodeLine >= 1 Then
				ScrollToLine(GetSourceEditor(), ConvertedCodeLine - 1)
				SourceLineSelected(ConvertedCodeLine)
			Else
				If CodeLine >= 1 Then
					ScrollToLine(GetReportEditor(), CodeLine - 1)
					ReportLineSelected(CodeLine)
				End If
			End If
		Catch ex As Exception
			HandleException(ex)
		End Try

	End Sub
	''' <summary>
	''' Fills the compiler error pane from columns 4 to 8. Unlike notes, the icon comes from a fixed
	''' resource string rather than from the row, and the source snippet shows column 6 trimmed. The
	''' help link placed just below the label is moved again by ArrangeCompilerErrorDetails at the
	''' end.
	''' </summary>
	Private Sub ShowCompilerErrorDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoListView.SelectedIndexChanged
		Try
			Dim dr As DataRow
			dr = GetSelectedCompilerErrorRow()
			If dr Is Nothing Then Exit Sub

			GetCompilerErrorMessageLabel().Text = IIf(IsDBNull(dr(4)), String.Empty, dr(4))
			GetCompilerErrorMessageLabel().Visible = True
			GetCompilerErrorMessageLabel().Height = modVbtocs.FindLabelHeight(GetCompilerErrorMessageLabel())
			' The help link sits 5 px under the label; a label at Top 10 with a height of 40 puts
			' the link at 55.
			GetCompilerErrorHelpLink().Top = GetCompilerErrorMessageLabel().Top + GetCompilerErrorMessageLabel().Height + 5
			GetCompilerErrorHelpLink().Visible = True
			GetCompilerErrorOptionCheck().Visible = True

			GetCompilerErrorTitleLink().Text = StringResources.GetString(730035800) & dr(2)
			GetCompilerErrorTitleLink().ImageIndex = GetImageIndex(StringResources.GetString(729986949))
			GetCompilerErrorTitleLink().Visible = True

			Dim CodeLine As Integer
			Dim CodeMessage As String
			Dim ConvertedCodeLineLineNumber As Integer
			Dim ConvertedCode As String

			CodeLine = dr(5)
			CodeMessage = IIf(IsDBNull(dr(6)), String.Empty, dr(6))
			ConvertedCodeLineLineNumber = dr(7)
			ConvertedCode = IIf(IsDBNull(dr(8)), String.Empty, dr(8))

			If ConvertedCodeLineLineNumber <> 0 Then
				GetCompilerErrorConvertedEditor().Text = ConvertedCode
				GetCompilerErrorConvertedEditor().Document.Lines(0).CustomLineNumber = ConvertedCodeLineLineNumber
				GetCompilerErrorConvertedEditor().LineNumberMarginVisible = True
				GetCompilerErrorConvertedEditor().Visible = True
				GetCompilerErrorConvertedCheck().Visible = True
				GetCompilerErrorOptionCheck().Visible = True
				GetCompilerErrorConvertedCaption().Visible = True
			Else
				GetCompilerErrorConvertedEditor().Visible = False
				GetCompilerErrorConvertedCheck().Visible = False
				GetCompilerErrorOptionCheck().Visible = False
				GetCompilerErrorOptionCheck().Visible = False
				GetCompilerErrorConvertedCaption().Visible = False
			End If
			If CodeLine <> 0 Then
				GetCompilerErrorSourceEditor().Text = CodeMessage.Trim()
				GetCompilerErrorSourceEditor().Document.Lines(0).CustomLineNumber = CodeLine
				GetCompilerErrorSourceEditor().LineNumberMarginVisible = True
				GetCompilerErrorSourceEditor().Visible = True
				GetCompilerErrorSourceCheck().Visible = True
			Else
				GetCompilerErrorSourceCheck().Visible = False
				GetCompilerErrorSourceEditor().Visible = False
			End If

			ArrangeCompilerErrorDetails()
		Catch ex As Exception
			HandleException(ex)
		End Try
	End Sub
	''' <summary>
	''' Same stacking as the note pane, but the width is taken from the source snippet editor and
	''' copied to the converted editor and the label.
	''' </summary>
	Private Sub ArrangeCompilerErrorDetails()
		Dim ctlEditor As SyntaxEditor
		ctlEditor = GetCompilerErrorSourceEditor()
		ctlEditor.Width = GetCompilerErrorSplit().Panel2.ClientSize.Width - 10

		GetCompilerErrorConvertedEditor().Width = GetCompilerErrorSourceEditor().Width
		GetCompilerErrorMessageLabel().Width = GetCompilerErrorSourceEditor().Width
		GetCompilerErrorMessageLabel().Height = modVbtocs.FindLabelHeight(GetCompilerErrorMessageLabel()) + 5
		modVbtocs.VerticallyStack(GetCompilerErrorMessageLabel(), 10, GetCompilerErrorConvertedCheck(), 1, GetCompilerErrorConvertedEditor(), GetCompilerErrorSourceCheck(), _
		  1, GetCompilerErrorSourceEditor(), GetCompilerErrorOptionCheck())
		GetCompilerErrorHelpLink().Top = GetCompilerErrorOptionCheck().Top
		If GetCompilerErrorOptionCheck().Visible Then
			GetCompilerErrorHelpLink().Left = GetCompilerErrorOptionCheck().Left + GetCompilerErrorOptionCheck().Width + 5
		Else
			GetCompilerErrorHelpLink().Left = GetCompilerErrorOptionCheck().Left
		End If
	End Sub
	Private Sub CompilerErrorLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
		OpenCompilerError()
	End Sub
	''' <summary>
	''' Opens the compiler error window with only the row's column 0 id; no ProjectId is passed
	''' here.
	''' </summary>
	Private Sub OpenCompilerError()
		Dim dr As DataRow
		dr = GetSelectedCompilerErrorRow()
		If dr Is Nothing Then Exit Sub
		Dim CompilerErrorId As Integer = dr(0)
		Dim frm As New frmCompilerError(CompilerErrorId)
		frm.ShowDialog()
	End Sub


	''' <summary>
	''' Highlights the selected report line together with the report lines tied to it, then
	''' highlights the matching source lines and scrolls the source editor. The first match is
	''' placed at the same distance from the top as the selected line. If the selected report line
	''' is 5 display lines below the top and the first match sits at display index 80, the source
	''' view's first visible line becomes 75. _isConverting2 stays set while the source editor
	''' changes, so SourceLineSelected ignores that work.
	''' </summary>
	Private Sub ReportLineSelected(ByVal LineNumber As Integer)
		Try
			If _conversionPending Then Exit Sub
			If GetReportEditor().Text.Length = 0 Then Exit Sub

			If _isRecheck Then Exit Sub

			_isRecheck = True

			HighlightLines(GetReportEditor(), GetLinkedReportLines(LineNumber))

			Dim InnerLines As List(Of Integer) = GetSourceLines(LineNumber)

			If InnerLines.Count > 0 Then
				_isConverting2 = True

				HighlightLines(GetSourceEditor(), InnerLines)

				Dim Offset As Integer = GetDisplayLineIndex(GetReportEditor(), LineNumber) - GetReportEditor().Views(0).FirstVisibleDisplayLineIndex
				' A negative offset means the selected line lies above the visible area; clamping
				' it puts the matching line at the top of the view.
				If Offset < 0 Then Offset = 0

				GetSourceEditor().Views(0).FirstVisibleDisplayLineIndex = GetDisplayLineIndex(GetSourceEditor(), InnerLines(0)) - Offset
				_isConverting2 = False
			End If
			_isRecheck = False
		Catch ex As Exception
			_isRecheck = False
			_isConverting2 = False
		End Try

	End Sub
	Private Sub ReportEditor_SelectionChanged(ByVal sender As Object, ByVal e As SelectionEventArgs) Handles ReportEditor.SelectionChanged
		' OffsetToPosition gives a zero-based line, and adding 1 turns it into the one-based
		' numbering used by the Selected methods and the line maps.
		ReportLineSelected(GetReportEditor().Document.OffsetToPosition(e.Selection.StartOffset).Line + 1)
	End Sub
	Private Sub SourceEditor_SelectionChanged(ByVal sender As Object, ByVal e As SelectionEventArgs) Handles SourceEditor.SelectionChanged
		SourceLineSelected(GetSourceEditor().Document.OffsetToPosition(e.Selection.StartOffset).Line + 1)
	End Sub
	''' <summary>
	''' The mirror of ReportLineSelected. Its own flag is _isConverting2, and it sets _isRecheck
	''' while it highlights and scrolls the report editor. The source highlight covers the selected
	''' line together with its neighbouring continued lines.
	''' </summary>
	Private Sub SourceLineSelected(ByVal LineNumber As Integer)

		Try
			If _conversionPending Then Exit Sub
			If GetSourceEditor().Text.Length = 0 Then Exit Sub
			If _isConverting2 Then Exit Sub

			_isConverting2 = True

			HighlightLines(GetSourceEditor(), GetContinuedSourceLines(LineNumber))

			Dim InnerLines As List(Of Integer) = GetTargetLines(LineNumber)

			If InnerLines.Count > 0 Then
				_isRecheck = True
				HighlightLines(GetReportEditor(), InnerLines)

				Dim Offset As Integer = GetDisplayLineIndex(GetSourceEditor(), LineNumber) - GetSourceEditor().Views(0).FirstVisibleDisplayLineIndex
				If Offset < 0 Then Offset = 0

				GetReportEditor().Views(0).FirstVisibleDisplayLineIndex = GetDisplayLineIndex(GetReportEditor(), InnerLines(0)) - Offset
				_isRecheck = False
			End If

			_isConverting2 = False
		Catch ex As Exception
			_isConverting2 = False
			_isRecheck = False
		End Try

	End Sub
	Private Function GetDisplayLineIndex(ByVal ctlEditor As SyntaxEditor, ByVal LineNumber As Integer) As Integer
		Dim displayOffsets As Integer = ctlEditor.Views(0).DisplayLines.Count - 1
		Dim LineIndex As Integer = Math.Min(displayOffsets, LineNumber)
		While (LineIndex >= 0 AndAlso ctlEditor.Views(0).DisplayLines(LineIndex).DocumentLineIndex > LineNumber)
			LineIndex -= 1
		End While
		Return LineIndex
	End Function
	''' <summary>
	''' Looks up the lines mapped from LineNumber in the cached state of the current file; with no
	''' cache entry it returns an empty list, so callers skip highlighting and scrolling.
	''' </summary>
	Private Function GetTargetLines(ByVal LineNumber As Integer) As List(Of Integer)
		Dim ViewId As Integer = _currentFileId
		If Not _fileStateCache.ContainsKey(ViewId) Then Return New List(Of Integer)

		Return _fileStateCache(ViewId).MatchingCSharpLines(LineNumber)
	End Function

	Private Function GetSourceLines(ByVal LineNumber As Integer) As List(Of Integer)
		Dim ViewId As Integer = _currentFileId
		If Not _fileStateCache.ContainsKey(ViewId) Then Return New List(Of Integer)

		Return _fileStateCache(ViewId).MatchingVBLines(LineNumber)
	End Function
	Private Function GetLinkedReportLines(ByVal LineNumber As Integer) As List(Of Integer)
		Dim Ret As List(Of Integer) = New List(Of Integer)
		Ret.Add(LineNumber)

		Dim InnerLines As List(Of Integer)
		Dim Parents As List(Of Integer)

		Parents = GetSourceLines(LineNumber)

		For Each ParentLineNumber As Integer In Parents
			InnerLines = GetTargetLines(ParentLineNumber)
			For Each subLine As Integer In InnerLines
				If Not Ret.Contains(subLine) Then Ret.Add(subLine)
			Next
		Next

		Return Ret
	End Function
	Private Function GetContinuedSourceLines(ByVal LineNumber As Integer) As List(Of Integer)
		Dim Ret As List(Of Integer) = New List(Of Integer)
		Ret.Add(LineNumber)
		Dim LineIndex As Integer

		For fl As Integer = LineNumber - 1 To 1 Step -1
			If Not GetSourceEditor().Document.Lines(fl - 1).Text.Trim() _
			Like StringResources.GetString(730035797) Then Exit For
			Ret.Add(fl)
			If fl = 0 Then Exit For
		Next

		For LineIndex = LineNumber To GetSourceEditor().Document.Lines.Count - 1
			If Not GetSourceEditor().Document.Lines(LineIndex - 1).Text.Trim() _
			Like StringResources.GetString(730035797) Then Exit For
			Ret.Add(LineIndex + 1)
		Next

		Return Ret
	End Function
	''' <summary>
	''' Resets every line of the editor, so HighlightLines can start from a plain document before it
	''' marks its new set.
	''' </summary>
	Private Sub ClearHighlight(ByVal ctlEditor As SyntaxEditor)
		Dim dl As DocumentLine

		For Each dl In ctlEditor.Document.Lines
			With dl
				' Resets the back and border colours, including the yellow top and bottom borders
				' set by HighlightLines.
				.BackColor = Color.White
				.BorderColor = Color.White
				.BorderTopColor = Color.White
				.BorderBottomColor = Color.White
			End With
		Next
	End Sub
	''' <summary>
	''' Takes one-based line numbers in any order and marks each one. It records the matching
	''' DocumentLine objects as this editor's entry in _editorLines, replacing whatever list that
	''' entry held before. An empty list leaves the editor cleared and the entry empty.
	''' </summary>
	Private Sub HighlightLines(ByVal ctlEditor As SyntaxEditor, ByVal Lines As List(Of Integer))
		ClearHighlight(ctlEditor)
		_editorLines(ctlEditor) = New List(Of DocumentLine)

		If Lines.Count = 0 Then Exit Sub

		Dim MinLine As Integer = Integer.MaxValue
		Dim MaxLine As Integer = Integer.MinValue
		For Each Ln As Integer In Lines
			If Ln > MaxLine Then MaxLine = Ln
			If Ln < MinLine Then MinLine = Ln
			Dim dl As DocumentLine = ctlEditor.Document.Lines(Ln - 1)
			With dl
				.BackColor = Color.LightYellow
				.BorderColor = Color.LightYellow
			End With
			_editorLines(ctlEditor).Add(dl)
		Next

		ctlEditor.Document.Lines(MinLine - 1).BorderTopColor = Color.Yellow
		ctlEditor.Document.Lines(MaxLine - 1).BorderBottomColor = Color.Yellow
	End Sub
	Private Sub HighlightLine(ByVal ctlEditor As SyntaxEditor, ByVal LineNumber As Integer)
		Dim Lines As List(Of Integer) = New List(Of Integer)
		Lines.Add(LineNumber)
		HighlightLines(ctlEditor, Lines)
	End Sub
	''' <summary>
	''' Each detail split's size, visibility and splitter events re-run its arrange method, so the
	''' editors keep following the panel width.
	''' </summary>
	Private Sub ProblemDetails_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailSplit.SizeChanged
		ArrangeProblemDetails()
	End Sub
	Private Sub ProblemDetails_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailSplit.VisibleChanged
		ArrangeProblemDetails()
	End Sub
	Private Sub NoteSplit_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc4.SplitterMoved
		ArrangeNoteDetails()
	End Sub
	Private Sub NoteDetails_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sc4.SizeChanged
		ArrangeNoteDetails()
	End Sub
	Private Sub NoteDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sc4.VisibleChanged
		ArrangeNoteDetails()
	End Sub
	Private Sub CompilerErrorSplit_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc3.SplitterMoved
		ArrangeCompilerErrorDetails()
	End Sub
	Private Sub CompilerErrorDetails_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sc3.SizeChanged
		ArrangeCompilerErrorDetails()
	End Sub
	Private Sub CompilerErrorDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sc3.VisibleChanged
		ArrangeCompilerErrorDetails()
	End Sub
	Private Sub CompilerErrorLocationLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
		GoToCompilerErrorLocation()
	End Sub
	Private Sub NoteLocationLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
		GoToNoteLocation()
	End Sub
	Private Sub ProblemLocationLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLinkLabel.LinkClicked
		GoToProblemLocation()
	End Sub
	''' <summary>
	''' Each menu handler below forwards to a go-to or open method; the item it serves is fixed by
	''' its Handles clause.
	''' </summary>
	Private Sub GoToCompilerErrorLocationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCreateCSRuleFromVBError.Click
		GoToCompilerErrorLocation()
	End Sub
	Private Sub OpenCompilerErrorMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCreateVBRuleFromCSError.Click
		OpenCompilerError()
	End Sub
	Private Sub GoToNoteLocationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
		GoToNoteLocation()
	End Sub
	Private Sub OpenNoteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRedo.Click
		OpenNote()
	End Sub
	Private Sub GoToProblemLocationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIgnore.Click
		GoToProblemLocation()
	End Sub
	Private Sub OpenProblemMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRetry.Click
		OpenProblem()
	End Sub
	Private Sub ProblemSplit_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles DetailSplit.SplitterMoved
		ArrangeProblemDetails()
	End Sub


	''' <summary>
	''' Clears _isInitialized on the first activation; later activations leave it False.
	''' </summary>
	Private Sub frmProjectConversionResults_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		If _isInitialized Then _isInitialized = False

	End Sub
	''' <summary>
	''' Each layout handler stores the mode in ApplicationSettings and saves it before rearranging
	''' the editors, so the choice is persisted; several menu items and buttons set the same mode.
	''' </summary>
	Private Sub VerticalLayoutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenuItem.Click
		ApplicationSettings.CodeLayout = ViewMode.Vertical
		ApplicationSettings.SaveSettings()
		ShowVerticalLayout()
	End Sub
	Private Sub HorizontalLayoutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportMenuItem.Click
		ApplicationSettings.CodeLayout = ViewMode.Horizontal
		ApplicationSettings.SaveSettings()
		ShowHorizontalLayout()
	End Sub
	Private Sub VerticalLayoutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot01.Click
		ApplicationSettings.CodeLayout = ViewMode.Vertical
		ApplicationSettings.SaveSettings()
		ShowVerticalLayout()
	End Sub
	Private Sub VerticalLeftLayoutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot17.Click
		ApplicationSettings.CodeLayout = ViewMode.VerticalLeft
		ApplicationSettings.SaveSettings()
		ShowVerticalLeftLayout()
	End Sub
	Private Sub VerticalRightLayoutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot18.Click
		ApplicationSettings.CodeLayout = ViewMode.VerticalRight
		ApplicationSettings.SaveSettings()
		ShowVerticalRightLayout()
	End Sub
	Private Sub LeftEditorOnlyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot24.Click
		ApplicationSettings.CodeLayout = ViewMode.LeftEditorOnly
		ApplicationSettings.SaveSettings()
		ShowLeftEditorOnly()
	End Sub
	Private Sub RightEditorOnlyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot25.Click
		ApplicationSettings.CodeLayout = ViewMode.RightEditorOnly
		ApplicationSettings.SaveSettings()
		ShowRightEditorOnly()
	End Sub
	Private Sub VerticalRightLayoutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot03.Click
		ApplicationSettings.CodeLayout = ViewMode.VerticalRight
		ApplicationSettings.SaveSettings()
		ShowVerticalRightLayout()
	End Sub
	Private Sub LeftEditorOnlyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot21.Click
		ApplicationSettings.CodeLayout = ViewMode.LeftEditorOnly
		ApplicationSettings.SaveSettings()
		ShowLeftEditorOnly()
	End Sub
	Private Sub HorizontalLayoutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTypeConverterVBExcelObject.Click
		ApplicationSettings.CodeLayout = ViewMode.Horizontal
		ApplicationSettings.SaveSettings()
		ShowHorizontalLayout()
	End Sub
	Private Sub VerticalLeftLayoutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTypeConverterVBaseObject.Click
		ApplicationSettings.CodeLayout = ViewMode.VerticalLeft
		ApplicationSettings.SaveSettings()
		ShowVerticalLeftLayout()
	End Sub
	Private Sub RightEditorOnlyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot22.Click
		ApplicationSettings.CodeLayout = ViewMode.RightEditorOnly
		ApplicationSettings.SaveSettings()
		ShowRightEditorOnly()
	End Sub

	''' <summary>
	''' Stacks the two code editors, with the source editor filling the top panel and the report
	''' editor in the bottom one.
	''' </summary>
	Private Sub ShowVerticalLayout()
		ApplyViewMode(ViewMode.Vertical)
		GetLogSplit().Orientation = Orientation.Horizontal
		' CInt rounds half to even, so a split 401 px high puts the splitter at 200.
		GetLogSplit().SplitterDistance = CInt(GetLogSplit().Height / 2)

		GetLogSplit().Panel2Collapsed = False
		GetSourceEditor().Parent = GetLogSplit().Panel1
		GetSourceEditor().Dock = DockStyle.Fill

		GetReportEditor().Parent = GetLogSplit().Panel2
		GetReportEditor().Dock = DockStyle.None
		' The report editor starts 19 px down and is anchored on all four sides, so it grows with
		' the panel; a 300 px panel gives it a height of 281.
		GetReportEditor().Top = 19
		GetReportEditor().Width = GetLogSplit().Panel2.Width
		GetReportEditor().Height = GetLogSplit().Panel2.Height - GetReportEditor().Top
		GetReportEditor().Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

		GetHintLabel().Visible = True
		GetHintLabel().Text = BuildFileTitle()
		GetStatusLabel().Text = BuildProblemsTitle()
		GetCSTitleLabel().Visible = False
		GetVBToolStrip().Left = GetStatusLabel().Left + GetStatusLabel().Width + 5


		' The C# tool strip is positioned from the title label's Left and Width even though that
		' label was just hidden.
		GetCSToolStrip().Left = GetCSTitleLabel().Left + GetCSTitleLabel().Width + 5
		GetCSToolStrip().Visible = True
		GetVBToolStrip().Visible = True

	End Sub
End Class
