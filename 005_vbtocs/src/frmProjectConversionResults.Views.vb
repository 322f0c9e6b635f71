' Switches the conversion results form between its notes view and its problems view, and fills the
' notes list from the database. ConfigureInitialViewNotes shows the note menu items, loads notes
' through LoadNotes, selects the first note, file or problem it finds, and then lets
' ShowActiveTabContent apply the code layout from the settings. ShowProblemsView hides those same
' items and removes the notes and log tabs if they are present. InitView is set by
' ConfigureInitialViewNotes and read by ShowActiveTabContent, which uses it to choose between
' applying a layout and only setting the status title.
Imports System.IO
Imports System.Windows.Forms

Partial Public Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

    Private Sub ShowActiveTabContent()
        ' In the Problems view only the status text is set, and no layout routine runs.
        If InitView = InitialView.Problems Then
            StatusLabel.Text = BuildProblemsTitle()
            Exit Sub
        End If

        ' Each ViewMode value maps to one layout routine; a value not listed here leaves the
        ' current layout unchanged.
        Select Case ApplicationSettings.CodeLayout
            Case ViewMode.RightEditorOnly
                ShowRightEditorOnly()
            Case ViewMode.Horizontal
                ShowHorizontalLayout()
            Case ViewMode.VerticalLeft
                ShowVerticalLeftLayout()
            Case ViewMode.LeftEditorOnly
                ShowLeftEditorOnly()
            Case ViewMode.VerticalRight
                ShowVerticalRightLayout()
            Case ViewMode.Standard
                ShowStandardLayout()
        End Select
    End Sub
    Private Function BuildProblemsTitle() As String
        Dim vbProjectPath As String = _currentFileName
        ' Only the file name part is used, so "C:\p\App.vbp" gives "Problems - App.vbp".
        Return "Problems - " & Path.GetFileName(vbProjectPath)
    End Function
    Private Function BuildFileTitle() As String
        Dim csProjectPath As String
        Dim vbProjectPath As String = _currentFileName
        ' Despite its name, filename holds the project's directory, and the current file's path
        ' relative to it is appended to _baseOutputPath.
        Dim filename = Path.GetDirectoryName(_projectPath)
        Dim relativePath As String = ModCommon.GetRelativePath(vbProjectPath, filename)

        ' The two parts are joined by plain concatenation, so any separator between them must come
        ' from one of the parts.
        csProjectPath = _baseOutputPath & relativePath

        Return "Problems - " & Path.GetFileName(csProjectPath)
    End Function
    Private Sub HideNoteTabControls()
        NotesCaptionItem.Visible = False
        HintLabel.Visible = False
        NotesOptionsItem.Visible = False
        MenuItemSlot08.Visible = False
        MenuItemSlot11.Visible = False
        NotesViewItem.Visible = False
        ExitMenuItem.Visible = False
        NotesFilterItem.Visible = False

        ' Hides the same items as ShowProblemsView and then selects option 0.
        SelectOption(0)
    End Sub
    Private Sub ShowProblemsView()
        Try

            ' The left editor layout is applied before the note items are hidden.
            ShowLeftEditorOnly()

            NotesCaptionItem.Visible = False
            HintLabel.Visible = False
            NotesOptionsItem.Visible = False
            MenuItemSlot08.Visible = False
            MenuItemSlot11.Visible = False
            NotesViewItem.Visible = False
            ExitMenuItem.Visible = False
            NotesFilterItem.Visible = False

            ' The first problem is shown only when the list has entries.
            If WarningListView.Items.Count > 0 Then
                ShowProblem(0)
            End If

            If ResultsTabs.TabPages.Contains(VbCommentsTab) Then ResultsTabs.TabPages.Remove(VbCommentsTab)
            If ResultsTabs.TabPages.Contains(LogTab) Then ResultsTabs.TabPages.Remove(LogTab)

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub ConfigureInitialViewNotes()
        Try
            ' Set first so that ShowActiveTabContent at the end applies a code layout instead of
            ' only the problems title.
            InitView = InitialView.Notes

            NotesCaptionItem.Visible = True
            HintLabel.Visible = True
            NotesOptionsItem.Visible = True
            MenuItemSlot08.Visible = True
            MenuItemSlot11.Visible = True
            NotesViewItem.Visible = True
            ExitMenuItem.Visible = True
            NotesFilterItem.Visible = True

            NoteToolStripMenuItem.Visible = False
            MenuItemSlot04.Visible = False

            NotesCommandItem.Text = "Edit Note Types"
            MenuItemSlot05.Text = "Goto Note Location In VB"

            ' Notes are loaded before the selection below checks ResultsListView's item count.
            LoadNotes()
            RefreshOptions()

            ' Fallback order is the first note, then the first file, then the first problem.
            If ResultsListView.Items.Count > 0 Then
                SelectNote(0)
            ElseIf InfoListView.Items.Count > 0 Then
                SelectFile(0)
            ElseIf WarningListView.Items.Count > 0 Then
                ShowProblem(0)
            End If

            ShowActiveTabContent()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub LoadNotes()
        Dim nIndex As Integer
        Dim csNotes As DataRowCollection

        csNotes = ModDatabase.GetNotesData(ProjectId)

        ' A Nothing result leaves the list, the tab and the column widths untouched.
        If csNotes Is Nothing Then Exit Sub

        ResultsListView.Items.Clear()

        nIndex = 0

        For Each drNote As DataRow In csNotes
            Dim notetype As System.Windows.Forms.ListViewItem

            ' Columns are read by position; only column 11 is checked for DBNull, and a null there
            ' counts as not worked.
            Dim lId As Integer = drNote(0)
            Dim sInfo As String = drNote(1)
            Dim csInfo As String = drNote(2)
            Dim vbInfo As String = drNote(3)
            Dim vbLine As Integer = drNote(4)
            Dim csLine As String = drNote(5)
            Dim lineNo As Integer = drNote(6)
            Dim noteType2 As String = drNote(7)
            Dim noteKey As String = drNote(8)
            Dim worked As Boolean = IIf(IsDBNull(drNote(11)), False, drNote(11))

            notetype = New ListViewItem(sInfo)
            ' The Tag keeps the whole DataRow so that columns not shown in the list stay reachable
            ' from the item.
            notetype.Tag = drNote
            notetype.SubItems.Add(csInfo)

            notetype.SubItems.Add(vbInfo)
            ' A zero line number is shown as a blank sub-item, so 0 gives "" and 42 gives "42".
            notetype.SubItems.Add(IIf(lineNo = 0, String.Empty, lineNo))
            notetype.SubItems.Add(IIf(vbLine = 0, String.Empty, vbLine))


            notetype.ImageIndex = GetNoteListIcon(sInfo)
            If worked Then
                MarkNoteAsWorked(notetype)
            Else
                UnmarkNoteAsWorked(notetype)
            End If
            ResultsListView.Items.Add(notetype)
            nIndex = nIndex + 1
        Next

        ResultsListView.BackColor = System.Drawing.Color.White
        ResultsListView.EnableColumnSorting()

        ' The caption counts the rows added, so three rows give "Notes & Upgrades (3)".
        VbCommentsTab.Text = "Notes & Upgrades (" & nIndex & ")"

        ' An empty result removes the tab; otherwise the tab is re-added if missing and the first
        ' item, which must exist, is selected.
        If csNotes.Count = 0 Then
            ResultsTabs.TabPages.Remove(VbCommentsTab)
        Else
            If Not ResultsTabs.TabPages.Contains(VbCommentsTab) Then ResultsTabs.TabPages.Add(VbCommentsTab)
            ResultsListView.Items(0).Selected = True
        End If

        ' Data columns are sized to their content, while the note and date columns are sized to
        ' their headers.
        ElapsedColumn.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        CountColumn.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        PathColumn.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        NoteColumn.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        DateColumn.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub
End Class
