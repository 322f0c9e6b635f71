''' <summary>
''' Members the form's code calls that none of its pieces holds: row and selection helpers, the
''' read/worked marks of list items, unsaved-edit tests, and the small actions behind menu items.
''' </summary>
Partial Public Class frmProjectConversionResults

    ''' <summary>
    ''' The column's value as text; "" for a null.
    ''' </summary>
    Private Function RowAsString(ByVal row As DataRow, ByVal columnName As String) As String
        If row.IsNull(columnName) Then Return String.Empty
        Return CStr(row(columnName))
    End Function

    Private Sub ScrollToLine(ByVal editor As ActiproSoftware.SyntaxEditor.SyntaxEditor, ByVal lineIndex As Integer)
        GoToEditorLine(editor, lineIndex)
    End Sub

    ''' <summary>
    ''' The save buttons are enabled while an editor holds changes not yet written to its file.
    ''' </summary>
    Private Function HasUnsavedOriginalChanges() As Boolean
        Return GetSaveVBButton().Enabled
    End Function

    Private Function HasUnsavedConvertedChanges() As Boolean
        Return GetSaveCSButton().Enabled
    End Function

    Private Function IsSourceModified() As Boolean
        Return HasUnsavedOriginalChanges()
    End Function

    Private Function IsTargetModified() As Boolean
        Return HasUnsavedConvertedChanges()
    End Function

    ''' <summary>
    ''' The notes are listed in the results list, the compiler errors in the info list.
    ''' </summary>
    Private Function GetSelectedNoteRow() As DataRow
        Return GetSelectedResultRow()
    End Function

    Private Function GetSelectedCompilerErrorRow() As DataRow
        Return GetSelectedNonConvertibleRow()
    End Function

    ''' <summary>
    ''' Shows the VB file (full name and File id) in the source editor and its C# file beside it.
    ''' </summary>
    Private Sub ShowFile(ByVal filePath As String, ByVal fileId As Integer)
        LoadCodeFiles(filePath, fileId)
    End Sub

    ''' <summary>
    ''' An item not yet read (or not yet worked) is shown bold.
    ''' </summary>
    Private Sub MarkItemRead(ByVal item As ListViewItem)
        item.Font = New Font(GetWarningListView().Font, FontStyle.Regular)
    End Sub

    Private Sub MarkItemUnread(ByVal item As ListViewItem)
        item.Font = New Font(GetWarningListView().Font, FontStyle.Bold)
    End Sub

    Private Sub MarkNoteAsWorked(ByVal item As ListViewItem)
        MarkItemRead(item)
    End Sub

    Private Sub UnmarkNoteAsWorked(ByVal item As ListViewItem)
        MarkItemUnread(item)
    End Sub

    Private Sub GoToProblemLocation()
        GoToResolutionLines()
    End Sub

    ''' <summary>
    ''' The image of a severity or problem type, as the problems list shows it.
    ''' </summary>
    Private Function GetImageIndex(ByVal severityOrType As String) As Integer
        Return GetProblemImageIndex(severityOrType)
    End Function

    Private Function GetNoteListIcon(ByVal severity As String) As Integer
        Return GetProblemImageIndex(severity)
    End Function

    Private Sub UpdateDetailsPanel()
        ArrangeProblemDetails()
    End Sub

    ''' <summary>
    ''' The standard layout is the vertical one: VB and C# editors side by side.
    ''' </summary>
    Private Sub ShowStandardLayout()
        ShowVerticalLayout()
    End Sub

    Private Sub ShowSettings()
        modVbtocs.ChangeConversionOptions()
    End Sub

    ''' <summary>
    ''' A problem of the whole project has no line to go to, so its detail dialog opens.
    ''' </summary>
    Private Sub ShowProjectProblem()
        OpenProblem()
    End Sub

    ''' <summary>
    ''' Opens the detail dialog of the item selected on the current tab.
    ''' </summary>
    Private Sub ShowDetails()
        Dim tab As TabPage = GetResultsTabs().SelectedTab
        If tab Is GetSummaryTab() Then
            OpenProblem()
        ElseIf tab Is GetNotesTab() Then
            OpenNote()
        ElseIf tab Is GetLogTab() Then
            OpenCompilerError()
        End If
    End Sub

    ''' <summary>
    ''' Goes to the code of the item selected on the current tab.
    ''' </summary>
    Private Sub NavigateSelected()
        Dim tab As TabPage = GetResultsTabs().SelectedTab
        If tab Is GetSummaryTab() Then
            GoToProblemLocation()
        ElseIf tab Is GetNotesTab() Then
            GoToNoteLocation()
        ElseIf tab Is GetLogTab() Then
            GoToCompilerErrorLocation()
        End If
    End Sub

    ''' <summary>
    ''' Marks in the VB editor the lines of the open file that have a problem.
    ''' </summary>
    Private Sub RefreshSourceMarkers()
        Dim lines As New List(Of Integer)
        For Each item As ListViewItem In GetWarningListView().Items
            Dim row As DataRow = CType(item.Tag, DataRow)
            If row Is Nothing OrElse row.ItemArray.Length <= 9 OrElse row.IsNull(9) OrElse row.IsNull(5) Then Continue For
            Dim line As Integer = CInt(row(5))
            If CInt(row(9)) = _currentFileId AndAlso line >= 1 AndAlso line <= GetSourceEditor().Document.Lines.Count Then lines.Add(line)
        Next
        HighlightLines(GetSourceEditor(), lines)
    End Sub

    ''' <summary>
    ''' Marks in the C# editor the lines of the open file that have a conversion note.
    ''' </summary>
    Private Sub RefreshTargetMarkers()
        Dim lines As New List(Of Integer)
        For Each item As ListViewItem In GetResultsListView().Items
            Dim row As DataRow = CType(item.Tag, DataRow)
            If row Is Nothing OrElse row.ItemArray.Length <= 10 OrElse row.IsNull(10) OrElse row.IsNull(4) Then Continue For
            Dim line As Integer = CInt(row(4))
            If CInt(row(10)) = _currentFileId AndAlso line >= 1 AndAlso line <= GetReportEditor().Document.Lines.Count Then lines.Add(line)
        Next
        HighlightLines(GetReportEditor(), lines)
    End Sub

    ''' <summary>
    ''' Reads the project's results again from the database and shows the open file again.
    ''' </summary>
    Private Sub RefreshResults()
        Try
            modVbtocs.MouseBusy()
            Loading = True
            LoadProjectData()
            LoadFiles()
            LoadProblems()
            LoadNonConvertibleCode()
            LoadNotes()
            ReloadCurrentCodeFiles()
            Loading = False
            modVbtocs.MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The options list has no rows of its own to load; it is emptied so no stale row stays.
    ''' </summary>
    Private Sub RefreshOptions()
        GetOptionsListView().Items.Clear()
    End Sub

    Private Sub HighlightSourceLine(ByVal lineNumber As Integer)
        SourceLineSelected(lineNumber)
    End Sub

    Private Sub DisplaySelectedProblem()
        ShowProblemDetails()
    End Sub

    Private Sub DisplaySelectedNote()
        ShowNoteDetails(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The info list holds the compiler errors of the project's files.
    ''' </summary>
    Private Sub DisplaySelectedFile()
        ShowCompilerErrorDetails(Me, EventArgs.Empty)
    End Sub

    Private Sub DisplaySelectedOption()
        Dim item As ListViewItem = GetOptionsListView().SelectedItem
        If item Is Nothing Then Return
        GetStatusLabel().Text = item.Text
    End Sub

    Private Sub CloseResults()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The project's screens of the Utility menu and of the compiler error list.
    ''' </summary>
    Private Sub EditNoteTypesMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditNoteTypesMenuItem.Click
        Try
            Dim frm As New frmEditNoteTypes
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub EditProblemTypesMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditProblemTypesMenuItem.Click
        Try
            Dim frm As New frmEditProblemTypes
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub EditCompilerErrorTypesMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditCompilerErrorTypesMenuItem.Click
        Try
            Dim frm As New frmEditCompilerErrorTypes
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ShowMultiLineLambdasMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowMultiLineLambdasMenuItem.Click
        Try
            Dim frm As New frmMultiLineLambdas(ProjectId)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub VBCompilerErrorsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VBCompilerErrorsMenuItem.Click
        Try
            Dim frm As New frmVBErrorsForProject(ProjectId, Path.GetFileName(_projectPath))
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CompileExecutablesMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompileExecutablesMenuItem.Click
        modVbtocs.CompileExecutables()
    End Sub

    ''' <summary>
    ''' The fixes of every compiler pass of the project, narrowed to the lines near the selected
    ''' compiler error.
    ''' </summary>
    Private Sub CompilerErrorFixesLineMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompilerErrorFixesLineMenuItem.Click
        Try
            Dim row As DataRow = GetSelectedCompilerErrorRow()
            If row Is Nothing Then Exit Sub
            ' The list names files by what follows the last backslash of their stored path.
            Dim csName() As String = Split(CStr(row(3)), "\")
            Dim frm As New frmAllLineFixes(ProjectId)
            frm.Show()
            frm.OnlyShowLinesCloseTo(csName(UBound(csName)), CInt(row(5)))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


End Class
