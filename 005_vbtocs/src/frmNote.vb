''' <summary>
''' Shows one stored note as a dialog, with converted C# code beside the VB source it came from,
''' plus the file, note type, description and severity. Callers use the two-id constructor, which
''' reads the project's name and path. The Load handler then fetches the note's row by id, fills the
''' controls, keeps the file and note-type ids, and sizes the layout to the description text. The
''' buttons and handlers close the form or pass the stored ids and project name to ReportLauncher,
''' and the link opens the note-type editor modally.
''' </summary>
Public Class frmNote

    Private mNoteId As Integer
    Private mProjectId As Integer
    Private mProjectName As String
    Private mFileId As Integer
    Private mProjectPath As String
    Private mVbLineNumber As Integer
    Private mCSharpLineNumber As Integer
    Private mNoteTypeId As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Me.New runs first so InitializeComponent has built the controls before the project's name
    ''' and path are read from the returned Hashtable.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, ByVal noteId As Integer)
        Me.New()
        Dim project As Hashtable = ProjectStore.ws(StringTable.GetText(2089383170), projectId)
        mProjectName = CStr(project(StringTable.GetText(2089362095)))
        mProjectPath = CStr(project(StringTable.GetText(2089394497)))
        mNoteId = noteId
        mProjectId = projectId
    End Sub

    Private Sub frmNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EditNoteTypeLink.Visible = False
        Dim row As DataRow
        ' The row is read by column position below: 0 and 1 are C# code and start line, 3 and 4
        ' are VB code and start line, 9 and 10 are the file and note-type ids.
        Dim sql As String = StringTable.GetText(2089394700) & CStr(mNoteId)
        row = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)
        CSharpEditor.Text = CStr(row(0))
        ' The margin numbers from the recorded line, so if row(1) is 120 the first editor line
        ' shows 120.
        CSharpEditor.Document.Lines(0).CustomLineNumber = CStr(row(1))
        mCSharpLineNumber = CInt(row(1))
        CSharpEditor.LineNumberMarginVisible = True
        FileLabel.Text = CStr(row(2))
        VbEditor.Text = CStr(row(3))
        VbEditor.Document.Lines(0).CustomLineNumber = CStr(row(4))
        mVbLineNumber = CInt(row(4))
        VbEditor.LineNumberMarginVisible = True
        NoteTypeLabel.Text = CStr(row(5))
        DescriptionLabel.Text = CStr(row(6))
        SeverityLabel.Text = CStr(row(7))
        mFileId = CInt(row(9))
        mNoteTypeId = CInt(row(10))
        DescriptionLabel.Height = ProjectHelpers.MeasureLabelHeight(DescriptionLabel)
        ' A blank or whitespace-only VB text collapses the code panel.
        If VbEditor.Text.Trim.Length = 0 Then
            CodePanel.Height = 0
        End If
        ' If the description's top is 40 and its height is 60, the code panel starts at 115.
        CodePanel.Top = DescriptionLabel.Top + DescriptionLabel.Height + 15
        Me.Height = CodePanel.Top + CodePanel.Height + ButtonPanel.Height + 60
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub PrintPreview()
        ReportLauncher.xf(mNoteId)
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Close()
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        PrintPreview()
    End Sub

    Private Sub PrintNote_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReportLauncher.xf(mNoteId)
    End Sub

    ''' <summary>
    ''' The project-wide calls use the id and name captured in the constructor.
    ''' </summary>
    Private Sub PrintProjectNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReportLauncher.xf(mProjectId, mProjectName, 0)
    End Sub

    Private Sub PrintProjectSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReportLauncher.xf(mProjectId, mProjectName)
    End Sub

    Private Sub ExportProjectNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReportLauncher.xg(mProjectId, mProjectName, 0)
    End Sub

    ''' <summary>
    ''' This link is hidden in Load.
    ''' </summary>
    Private Sub EditNoteTypeLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles EditNoteTypeLink.LinkClicked
        Dim editForm As New frmEditNoteType()
        editForm.NoteTypeId = mNoteTypeId
        editForm.ShowDialog()
    End Sub

End Class
