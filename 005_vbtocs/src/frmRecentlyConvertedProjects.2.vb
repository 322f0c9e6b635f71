' Lists recently converted projects in a list view and opens the conversion results for the one
' the user picks. On the first activation, the database rows become list items, each holding its
' project id in Tag. Double-clicking a row and the Open menu item both go through
' OpenSelectedProject, which reads that Tag back. m_Loaded makes the fill run once per form
' instance.
Imports ReportListView

Public Class frmRecentlyConvertedProjects
    ''' <summary>
    ''' Starts True so the first activation fills the list; it is cleared before loading, so later
    ''' activations skip the reload even if loading failed.
    ''' </summary>
    Dim m_Loaded As Boolean = True

    Private Sub frmRecentlyConvertedProjects_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_Loaded = False Then Exit Sub
        m_Loaded = False
        Try
            ' Lets pending window messages run, such as painting the form, before the busy cursor
            ' and query.
            Application.DoEvents()

            modVbtocs.MouseBusy()

            ' Clear the listview before populating it.
            lvProjects.Items.Clear()
            Dim rowCount As Integer = 0
            ' Row columns are read by position: 0 id, 1 name, 2 conversion date, 9 full path.
            For Each dataRow As DataRow In ModDatabase.GetMostRecentlyConvertedProjects(-1)
                Dim projectId As Integer = CInt(dataRow(0))
                Dim projectName As String = CStr(dataRow(1))
                ' A null date becomes Date.MaxValue, which the check below turns into an empty
                ' date column.
                Dim convertedOnDate As Date = CDate(IIf(IsDBNull(dataRow(2)), Date.MaxValue, dataRow(2)))
                Dim projectPath As String = CStr(IIf(IsDBNull(dataRow(9)), String.Empty, dataRow(9)))
                Dim item As New ListViewItem(projectName)
                item.SubItems.Add(projectPath)
                If convertedOnDate = Date.MaxValue Then
                    item.SubItems.Add(String.Empty)
                Else
                    item.SubItems.Add(convertedOnDate.ToString)
                End If
                item.Tag = projectId
                lvProjects.Items.Add(item)
                rowCount += 1
            Next

            ToolStripStatusLabel1.Text = CStr(rowCount) & " solutions found"
            lvProjects.SetColors()
            lvProjects.EnableColumnSorting()

            modVbtocs.MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub frmRecentlyConvertedProjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub lvProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjects.DoubleClick
        OpenSelectedProject()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        OpenSelectedProject()
    End Sub

    Private Sub OpenSelectedProject()
        Try
            Dim item As ListViewItem = lvProjects.SelectedItem()
            If item Is Nothing Then Exit Sub
            Dim projectId As Integer = CInt(item.Tag)
            ' A zero id is treated as no project, so nothing opens.
            If projectId = 0 Then Exit Sub

            ' Opens a non-modal results window on its Notes view, with the Visual Studio version
            ' left undetermined.
            Dim frm As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
            frm.Show()

            modVbtocs.MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
