''' <summary>
''' Displays the VB compiler errors in the selected project group.
''' </summary>
Public Class frmVBErrors
    ''' <summary>
    ''' Set once by the constructor and used as the filter in both the summary query and the detail
    ''' query, so every list on this form is limited to one project group.
    ''' </summary>
    Private projectGroupId As Integer
    Public Sub New(ByVal projectGroupId As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        Me.projectGroupId = projectGroupId
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmVBErrors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadErrors()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        LoadErrors()
    End Sub
    Private Function SelectedErrorCode() As String
        Dim i As ListViewItem

        i = lvErrors.SelectedItem()
        If i Is Nothing Then
            Return ""
        Else
            Return i.Text
        End If
    End Function
    Private Sub LoadErrors()
        Dim sql As String
        Dim lvi As ListViewItem
        Dim errs As Integer
        Dim w As String

        ' With neither filter item checked, w stays empty and both warnings and errors are
        ' counted.
        w = ""
        If ShowWarningsOnlyToolStripMenuItem.Checked = True Then
            w = " and iswarning=1 "
        ElseIf ShowErrorsOnlyToolStripMenuItem.Checked = True Then
            w = " and iswarning=0 "
        End If
        ' Produces one row per error number. count(*) gives every occurrence, and count(distinct
        ' projectid) gives how many projects have it. For example, 3 hits in project A and 2 in B
        ' give 5 and 2. MIN over the converted text keeps one sample message and source line per
        ' number.
        sql = "select errornumber, count(*), count(distinct c.projectid) as projects, " & _
              "min(convert(varchar(8000), errortext)), min(convert(varchar(8000),linetext)) as linetext " & _
              "from vbcompilererror c with (nolock) join project p on p.id=c.projectid join projectgroupproject pgp on pgp.projectid = p.id " & _
              "where pgp.projectgroupid=" & projectGroupId & w & _
              "group by errornumber " & _
              "order by errornumber"

        ' errs adds up the per-code occurrence counts, so it can be larger than the number of rows
        ' listed.
        lvErrors.Items.Clear()
        errs = 0
        For Each dr As DataRow In ExecSqlReturnDataRows(sql)
            lvi = New ListViewItem(CStr(dr(0)))
            lvi.SubItems.Add(CStr(dr(1)))
            lvi.SubItems.Add(CStr(dr(2)))
            lvi.SubItems.Add(CStr(dr(3)))
            lvi.SubItems.Add(CStr(dr(4)))
            lvErrors.Items.Add(lvi)
            ' For example, two codes with counts 5 and 3 produce the status "2 VB Compiler Error
            ' Codes Loaded. 8 total errors."
            errs = errs + CInt(dr(1))
        Next
        ' The detail list is emptied because the previously selected code may no longer be listed
        ' or may have different rows after the reload.
        lvProjects.Items.Clear()
        lvErrors.SetColors()
        lvErrors.EnableColumnSorting()
        Status(lvErrors.Items.Count & " VB Compiler Error Codes Loaded. " & errs & " total errors.")

    End Sub
    Private Sub Status(ByVal msg As String)
        lblStatus.Text = msg
        ' DoEvents lets the label repaint right away instead of waiting until the calling handler
        ' returns.
        Application.DoEvents()
    End Sub

    Private Sub LoadSelectedErrorCode()
        Dim sql As String
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim errorCode As String

        ' An empty string means nothing is selected in lvErrors, so the detail list is left as it
        ' was.
        errorCode = SelectedErrorCode()
        If errorCode = "" Then
            Exit Sub
        End If
        lvProjects.Items.Clear()
        ' Returns one row per occurrence of the code in the group, sorted by version and then
        ' project name. Single quotes in the code are doubled so it fits inside the SQL string
        ' literal. Columns 0 to 4 and 6 become visible sub-items, while column 5, the project id,
        ' is kept only in Tag.
        sql = "select p.vsversion,p.name,errortext,filename, linenbr, p.id, linetext " & _
              "from vbcompilererror c join project p on p.id=c.projectid join projectgroupproject pgp on pgp.projectid=p.id " & _
              "where errornumber='" & errorCode.Replace("'", "''") & _
              "' and projectgroupid=" & projectGroupId & " order by p.vsversion, p.name"
        For Each dr As DataRow In ExecSqlReturnDataRows(sql)
            lvi = New System.Windows.Forms.ListViewItem(CStr(dr(0)))
            lvi.SubItems.Add(CStr(dr(1)))
            lvi.SubItems.Add(CStr(dr(2)))
            lvi.SubItems.Add(CStr(dr(3)))
            lvi.SubItems.Add(CStr(dr(4)))
            ' Both the double-click handler and the group-creation handler read the project id
            ' from this Tag.
            lvi.Tag = dr(5)
            lvi.SubItems.Add(CStr(dr(6)))
            lvProjects.Items.Add(lvi)
        Next
        lvProjects.SetColors()
        lvProjects.EnableColumnSorting()
    End Sub

    Private Sub lvErrors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvErrors.SelectedIndexChanged
        LoadSelectedErrorCode()
    End Sub

    Private Sub lvProjects_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvProjects.DoubleClick
        Try
            Dim frm As frmProjectConversionResults
            Dim lvi As ListViewItem
            lvi = lvProjects.SelectedItem()
            If lvi Is Nothing Then
                Exit Sub
            Else
                ' Opens the results for the project id taken from Tag, with the version left
                ' undetermined and the Files view shown first.
                frm = New frmProjectConversionResults(CInt(lvi.Tag), VisualStudioVersionEnum.Undetermined, InitialView.Files)
                frm.Show()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CreateGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateGroupToolStripMenuItem.Click
        Try
            Dim errorCode As String
            Dim groupId As Integer
            Dim frm As frmMultipleProjects

            errorCode = SelectedErrorCode()
            If errorCode = "" Then
                Exit Sub
            End If
            ' A group named after the error code is deleted first if it exists, so the rebuilt
            ' group holds only the projects now listed.
            groupId = GetProjectGroupNamed(errorCode)
            If groupId <> 0 Then
                DeleteProjectGroup(groupId)
            End If
            ' Inserts once per row, so a project with several occurrences of the code is passed
            ' several times.
            For Each lvi As ListViewItem In lvProjects.Items
                InsertProjectGroupProject(errorCode, CInt(lvi.Tag))
            Next
            ' The id is looked up again after the inserts because any earlier id refers to the
            ' deleted group or is 0.
            groupId = GetProjectGroupNamed(errorCode)
            frm = New frmMultipleProjects(groupId)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' These three items work as a mutually exclusive choice: each handler checks only its own item
    ''' and then reloads the summary list.
    ''' </summary>
    Private Sub ShowWarningsOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowWarningsOnlyToolStripMenuItem.Click
        ShowWarningsOnlyToolStripMenuItem.Checked = True
        ShowErrorsOnlyToolStripMenuItem.Checked = False
        ShowAllToolStripMenuItem.Checked = False
        LoadErrors()
    End Sub

    Private Sub ShowErrorsOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowErrorsOnlyToolStripMenuItem.Click
        ShowWarningsOnlyToolStripMenuItem.Checked = False
        ShowErrorsOnlyToolStripMenuItem.Checked = True
        ShowAllToolStripMenuItem.Checked = False
        LoadErrors()
    End Sub

    Private Sub ShowAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllToolStripMenuItem.Click
        ShowWarningsOnlyToolStripMenuItem.Checked = False
        ShowErrorsOnlyToolStripMenuItem.Checked = False
        ShowAllToolStripMenuItem.Checked = True
        LoadErrors()
    End Sub
End Class
