''' <summary>
''' Shows every conversion note recorded for one note type. On load, RefreshList reads the type's
''' descriptions and severity into labels, then fills the list view with one row per note. It also
''' fills two dictionaries, keyed by note id, that map each note to its project id and project file.
''' Selecting a row shows the note's VB line and its C# lines before and after, and the project link
''' opens that note's project through the id map. NoteTypeId must be set before the form loads, and
''' the group link builds a project group from the project files of the listed notes.
''' </summary>
Public Class frmNotesForType
    ''' <summary>
    ''' Set by the caller before showing the form; both queries and the window title use it.
    ''' </summary>
    Public NoteTypeId As Integer
    ''' <summary>
    ''' Maps note id (query column 1) to project id (column 0); ProjectNameForNotes maps the same
    ''' key to the project file (column 6).
    ''' </summary>
    Public ProjectIdForNotes As New Dictionary(Of Int32, Int32)
    Public ProjectNameForNotes As New Dictionary(Of Int32, String)
    ''' <summary>
    ''' Filled from column 5 of the type query, which that query fixes at 0, and passed on to
    ''' frmEditErrorType.
    ''' </summary>
    Dim ErrorTypeId As Integer
    Private Const FORM_TITLE As String = "Notes for a note type "
    Private Const FORM_TITLE_SHORT As String = "Note type "
    Private Const TITLE_FOR_PROJECTS As String = " in "
    Private Const STATUS_FOUND_NOTES As String = "Notes found: {0}"
    ''' <summary>
    ''' {0} is the note type id. Columns: 0 short description, 1 long description, 2 C# error
    ''' code, 3 C# error message, 4 severity, 5 compiler error type id. A note type has no
    ''' compiler error type of its own, so 2 and 3 are empty and 5 is 0.
    ''' </summary>
    Private Const SQL_GET_NOTE_TYPE_INFORMATION As String = "SELECT nt.ShortDescription, nt.LongDescription, NULL, NULL, ns.Description, 0" & _
        " FROM ConversionNoteType nt LEFT JOIN ConversionNoteSeverity ns ON ns.Id = nt.ConversionNoteSeverityId WHERE nt.Id = {0}"
    ''' <summary>
    ''' {0} is the note type id. One row per note: 0 project id, 1 note id, 2 project name, 3 VB
    ''' line, 4 C# line before, 5 C# line after, 6 project file.
    ''' </summary>
    Private Const SQL_GET_NOTES_FOR_TYPE As String = "SELECT p.Id, cn.Id, p.NameWithoutDirectory, cn.VBLineText, cn.BeforeLineText, cn.AfterLineText, p.Name" & _
        " FROM ConversionNote cn INNER JOIN Project p ON p.Id = cn.ProjectId WHERE cn.ConversionNoteTypeId = {0} ORDER BY p.NameWithoutDirectory, cn.Id"

    Private Sub frmNotesForType_Load(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshList()
    End Sub
    Private Sub RefreshList()
        Try
            Me.Text = FORM_TITLE & NoteTypeId
            llProject.Text = String.Empty
            lblNoteTypeId.Text = NoteTypeId
            lvNotes.Items.Clear()

            ' ============ Build Dictionary
            ProjectIdForNotes = New Dictionary(Of Int32, Int32)
            ' The dictionaries are replaced on every refresh, so the Add calls below start from
            ' empty maps rather than meeting note ids already stored.
            ProjectNameForNotes = New Dictionary(Of Int32, String)
            ' ============ Get Severity Information
            Dim sql As String = SQL_GET_NOTE_TYPE_INFORMATION
            sql = String.Format(sql, NoteTypeId)
            Dim row As DataRow = ExecSqlReturnFirstRow(sql)

            ' Columns 0 to 4 can be NULL: 2 and 3 always are, and 4 is NULL when the LEFT JOIN
            ' finds no severity. They become empty strings so the label assignments take them;
            ' column 5 is left out because CInt reads it.
            For iCnt As Integer = 0 To 4
                If IsDBNull(row(iCnt)) Then
                    row(iCnt) = String.Empty
                End If
            Next
            lblShortDescription.Text = row(0)
            lblLongDescription.Text = row(1)
            llCSharpErrorCode.Text = row(2)
            lblCSharpErrorMsg.Text = row(3)
            lblSeverity.Text = row(4)
            ErrorTypeId = CInt(row(5))
            ' =========== Step 1: Get the Project Ids that have this issue.
            sql = SQL_GET_NOTES_FOR_TYPE
            sql = String.Format(sql, NoteTypeId)
            ' Reuses row for each note. The item text is the project name, subitems 1 to 3 are the
            ' VB, C# before and C# after lines, and Tag holds the note id.
            For Each row In ModOleDb.ExecSqlReturnDataTable(sql).Rows
                Dim lvi As New ListViewItem(CStr(row(2)))
                lvi.SubItems.Add(row(3))
                lvi.SubItems.Add(row(4))
                lvi.SubItems.Add(row(5))
                lvi.Tag = row(1)
                'row(0)=project.id row(1)=Projectientity.id
                ProjectIdForNotes.Add(row(1), row(0))
                ProjectNameForNotes.Add(row(1), row(6))
                lvNotes.Items.Add(lvi)
            Next
            lvNotes.SetColors()
            lvNotes.EnableColumnSorting()
            ToolStripStatusLabel1.Text = String.Format(STATUS_FOUND_NOTES, lvNotes.Items.Count)

        Catch ex As Exception

            HandleException(ex)
        End Try
    End Sub

    Private Sub lvNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.SelectedIndexChanged
        Try
            Dim lvi As ListViewItem = lvNotes.SelectedItem
            If lvi Is Nothing Then Exit Sub

            ' Tag is the note id stored in RefreshList, and subitem indexes 1 to 3 follow the
            ' order they were added there.
            llProject.Text = ProjectNameForNotes(lvi.Tag)
            seVB.Text = lvi.SubItems(1).Text
            seCSharpBefore.Text = lvi.SubItems(2).Text
            seCSharpAfter.Text = lvi.SubItems(3).Text
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llProject_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llProject.LinkClicked
        Try
            Dim lvi As ListViewItem = lvNotes.SelectedItem
            If lvi Is Nothing Then Exit Sub
            ' Tag holds the note id, which is the key of ProjectIdForNotes.
            Dim projectentityid As Integer = lvi.Tag
            Dim projectId As Integer = ProjectIdForNotes(projectentityid)
            ' Opens the project's conversion results on the notes view, with the Visual Studio
            ' version left undetermined.
            Dim frm As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llEditNoteType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEditNoteType.LinkClicked
        Try
            Dim frm As frmEditNoteType = New frmEditNoteType()
            frm.NoteTypeId = NoteTypeId
            ' Modal; the list and labels are not refreshed after the edit closes.
            frm.ShowDialog()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llCSharpErrorCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCSharpErrorCode.LinkClicked
        Try
            Dim frm As New frmEditErrorType()
            frm.ErrorTypeId = ErrorTypeId
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CreateProjectGroup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCreateProjectGroup.LinkClicked
        Try
            Dim frm As frmMultipleProjects
            Dim projectGroupName As String = FORM_TITLE_SHORT & NoteTypeId & TITLE_FOR_PROJECTS & lblShortDescription.Text
            ' For note type 12 with short description "X" the name is "Note type 12 in X", so
            ' clicking again finds or reuses the same group.
            Dim projectgroupid As Integer = GetOrInsertProjectGroupNamed(projectGroupName)

            ' Clears the group's old members first so that it holds only the projects currently
            ' listed.
            DeleteProjectGroupProjects(projectgroupid)
            ' Used as a set of project files, so a project with several notes is inserted into the
            ' group only once.
            Dim uniquegroupname As New Dictionary(Of String, Integer)
            ' get a list of projectname for this group name
            For Each lvi As ListViewItem In lvNotes.Items
                Dim projectName As String = ProjectNameForNotes(lvi.Tag)
                If uniquegroupname.ContainsKey(projectName) = False Then
                    InsertProjectGroupProject(projectgroupid, projectName)
                    uniquegroupname.Add(projectName, 0)
                End If
            Next

            frm = New frmMultipleProjects(projectgroupid)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Class
