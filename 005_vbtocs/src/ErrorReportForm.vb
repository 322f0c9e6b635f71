' Shows error codes aggregated from a rollup table for the project number given to the
' constructor, filtered by which of three menu items is checked. Selecting a code fills a second
' list with that code's per-project rows, each item carrying its project id in Tag.
' Double-clicking one of those rows opens that project's conversion results. The group menu item
' rebuilds a project group, named after the selected code, from the rows in that second list.
' RefreshList runs on load, on the refresh button and after every filter change.
Imports vbtocs.ModDatabaseCommon

Public NotInheritable Class ErrorReportForm

    ' Notes:
    '       This form will show the most common errors across several projects

    Private mnId As Integer

    ''' <summary>
    ''' The stored id is concatenated into both queries as the ProjectNumber to match.
    ''' </summary>
    Public Sub New(ByVal nId As Integer)
        InitializeComponent()
        mnId = nId
    End Sub

    Private Sub ErrorReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshList()
    End Sub
    Private Sub RefreshList(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        RefreshList()
    End Sub

    ''' <summary>
    ''' An empty string means nothing is selected, and every caller returns early on it.
    ''' </summary>
    Private Function GetSelectedErrorCode() As String
        Dim oLvi As System.Windows.Forms.ListViewItem = lvErrors.SelectedItem()
        If oLvi Is Nothing Then Return String.Empty
        Return oLvi.Text
    End Function
    Private Sub RefreshList()

        Dim sFilter As String = String.Empty
        ' The fragment is appended inside the subquery's where clause, directly after the
        ' ProjectNumber test, and when the show-all item is checked no fragment is added.
        If ShowWarningsOnlyItem.Checked Then
            sFilter = " and CriticalityLevel='Warning'"
        ElseIf ShowErrorsOnlyItem.Checked Then
            sFilter = " and CriticalityLevel='Error'"
        End If

        ' Rows are grouped by code, so a code with rollup rows of TotalCount 3 and 5 gives
        ' DupeCount 8 and ProjectCount 2, and codes are ordered by that sum, largest first.
        Dim sSql As String = "select ErrCode,Sum(TotalCount) as DupeCount,Count(*) as ProjectCount, " & _
                            "max(ErrName),max(CriticalityLevel),max(LineText) " & _
                            "from ListReportErrorsRollup " & _
                            "where ProjectId in (Select Id from ProjectMst where ProjectNumber=" & mnId & sFilter & _
                            ") group by ErrCode order by Sum(TotalCount) desc"

        lvErrors.Items.Clear()
        Dim nTotalErrors As Integer = 0
        For Each row As DataRow In ExecSqlReturnDataRows(sSql)
            ' Columns are code, summed count, project count, name and criticality, and the sixth
            ' column, max(LineText), is not displayed.
            Dim oLvi As New ListViewItem(CType(row.Item(0), String))
            oLvi.SubItems.Add(CType(row.Item(1), String)) ' total count
            oLvi.SubItems.Add(CType(row.Item(2), String))
            oLvi.SubItems.Add(CType(row.Item(3), String))
            oLvi.SubItems.Add(CType(row.Item(4), String)) ' Criticality level
            lvErrors.Items.Add(oLvi)

            ' This adds up the summed counts of all codes, so codes with 8 and 2 give a status
            ' total of 10.
            nTotalErrors += CType(row.Item(1), Integer)
        Next
        ' Clearing the error list also clears its selection, so the project list is emptied to
        ' match.
        ProjectList.Items.Clear()
        lvErrors.SetColors()
        lvErrors.EnableColumnSorting()
        SetStatus(lvErrors.Items.Count & " errors found occurring " & nTotalErrors & " times in this project.")


    End Sub

    Private Sub SetStatus(ByVal sText As String)
        StatusLabel.Text = sText
        ' DoEvents lets the label repaint before the caller continues.
        Application.DoEvents()
    End Sub

    Private Sub LoadProjectsForSelectedError()
        Dim sCode As String = GetSelectedErrorCode()
        If sCode = String.Empty Then Return

        ProjectList.Items.Clear()
        ' Single quotes in the code are doubled before it is placed inside the SQL literal.
        Dim sSql As String = "Select TotalCount,ProjectId,ErrMessage,ErrFileName,ErrFileLine,ProjectName,ProjectPath" _
                    & " from ListReportErrorsRollup where ErrCode='" & sCode.Replace("'", "''") & "' and ProjectId in (Select Id from ProjectMst where ProjectNumber=" & mnId & ")"
        For Each row As DataRow In ExecSqlReturnDataRows(sSql)
            Dim oLvi As New ListViewItem(CType(row.Item(0), String))
            oLvi.SubItems.Add(CType(row.Item(1), String)) ' project id
            oLvi.SubItems.Add(CType(row.Item(2), String))
            oLvi.SubItems.Add(CType(row.Item(3), String))
            oLvi.SubItems.Add(CType(row.Item(4), String))
            ' The project id in Tag is what the double-click and group handlers read back.
            ' ProjectName is skipped, so ProjectPath follows ErrFileLine.
            oLvi.Tag = row.Item(1)
            oLvi.SubItems.Add(CType(row.Item(6), String))
            ProjectList.Items.Add(oLvi)
        Next
        ProjectList.SetColors()
        ProjectList.EnableColumnSorting()

    End Sub

    Private Sub lvErrors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvErrors.SelectedIndexChanged
        LoadProjectsForSelectedError()
    End Sub

    Private Sub HandleListViewDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectList.DoubleClick
        Try
            Dim lvi As System.Windows.Forms.ListViewItem
            lvi = ProjectList.SelectedItem()
            If lvi Is Nothing Then Return

            ' The form is opened with an undetermined Visual Studio version and the files view,
            ' and any exception goes to HandleException.
            Dim fm As New vbtocs.frmProjectConversionResults(CType(lvi.Tag, Integer), VisualStudioVersionEnum.Undetermined, vbtocs.InitialView.Files)
            fm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub CreateGroupMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateGroupMenuItem.Click
        Try
            Dim sCode As String = GetSelectedErrorCode()
            If sCode = String.Empty Then Return

            ' A nonzero id means a group with this name already exists, and it is deleted so the
            ' rebuilt group holds only the current rows.
            Dim nId As Integer = GetProjectGroupNamed(sCode)
            If nId <> 0 Then
                ' delete and recreate
                DeleteProjectGroup(nId)
            End If

            ' The rows come from ProjectList, so the group matches the projects loaded for the
            ' selected code.
            For Each lvi As System.Windows.Forms.ListViewItem In ProjectList.Items
                InsertProjectGroupProject(sCode, CType(lvi.Tag, Integer))
            Next

            ' select group
            nId = GetProjectGroupNamed(sCode)
            ' The id is looked up again after the inserts, because the earlier value belongs to
            ' the deleted group or is zero.
            Dim fm As New vbtocs.frmMultipleProjects(nId)
            fm.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the three filter handlers leaves exactly one item checked before reloading, which is
    ''' the state RefreshList reads.
    ''' </summary>
    Private Sub ShowWarningsOnlyItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowWarningsOnlyItem.Click
        ShowWarningsOnlyItem.Checked = True
        ShowErrorsOnlyItem.Checked = False
        ShowAllItem.Checked = False
        RefreshList()
    End Sub

    Private Sub ShowErrorsOnlyItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowErrorsOnlyItem.Click
        ShowWarningsOnlyItem.Checked = False
        ShowErrorsOnlyItem.Checked = True
        ShowAllItem.Checked = False
        RefreshList()
    End Sub

    Private Sub ShowAllItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllItem.Click
        ShowWarningsOnlyItem.Checked = False
        ShowErrorsOnlyItem.Checked = False
        ShowAllItem.Checked = True
        RefreshList()
    End Sub
End Class
