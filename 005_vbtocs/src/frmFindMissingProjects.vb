''' <summary>
''' Finds the projects in a project group whose file path no longer exists and lets the user remove
''' them from the group. ProjectGroupId must be set before the form is shown, because the first
''' Activated event runs a scan with it. The scan reads the group's ProjectsInGroup rows and lists
''' each missing file with its ProjectId in the item's Tag. Remove-all reads those ids back from the
''' Tags to delete each project from the group, and sets the public ProjectsRemoved flag.
''' </summary>
Public Class frmFindMissingProjects
    Public ProjectGroupId As Integer
    Public ProjectsRemoved As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Makes the automatic scan run only on the first activation, not each time the form regains
    ''' focus.
    ''' </summary>
    Dim firstActivate As Boolean = True
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Lets the form paint before the scan occupies the UI thread.
        Application.DoEvents()
        If firstActivate Then
            firstActivate = False
            btnRescan_Click()
        End If
    End Sub
    Private Sub btnRescan_Click()

        ' Disabled so DoEvents in the loop cannot start a second scan; the Finally block enables
        ' it again even if the query fails.
        btnRescan.Enabled = False
        Try
            Dim sql As String = "SELECT * FROM ProjectsInGroup WHERE ProjectGroupId = " & ProjectGroupId & " ORDER BY Name"
            Dim dt As DataTable = _
                ModOleDb.ExecSqlReturnDataTable(sql)

            With ProgressBar1
                .Minimum = 0
                ' One increment per row, so 5 rows end with Value 5 at Maximum.
                .Maximum = dt.Rows.Count
                .Value = 0
            End With

            lvProjects.Items.Clear()

            Dim cnt As Integer = 0

            For Each dr As DataRow In dt.Rows
                cnt += 1
                lblStatus.Text = "Deleting ... " & cnt & " of " & dt.Rows.Count
                Dim FileName As String = CStr(dr("Name"))
                Dim Id As Integer = CInt(dr("ProjectId"))
                ' A failing row is skipped and not listed, and the scan goes on.
                Try
                    If System.IO.File.Exists(FileName) = False Then
                        Dim Item As New ListViewItem(FileName)
                        Item.Tag = Id

                        lvProjects.Items.Add(Item)

                    End If
                Catch ex As Exception
                End Try
                With ProgressBar1
                    .Value += 1
                End With

                Application.DoEvents()

            Next

            ' Counts only the missing projects that were listed, not all rows.
            lblStatus.Text = lvProjects.Items.Count & " projects completed"
        Finally
            btnRescan.Enabled = True
        End Try

    End Sub
    Private Sub btlClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btlClose.Click
        Me.Close()
    End Sub

    Private Sub btnRescan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRescan.Click
        btnRescan_Click()
    End Sub
    Private Sub btnRemoveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemoveAll.Click

        Try

            If lvProjects.Items.Count = 0 Then Exit Sub

            Dim ListViewItemsLoops As Integer = lvProjects.Items.Count
            With ProgressBar1
                .Minimum = 0
                .Value = 0
                .Maximum = ListViewItemsLoops
            End With

            Dim i As Integer = 0


            For Each Item As ListViewItem In lvProjects.Items
                i += 1
                lblStatus.Text = "Removing ... " & i & " of " & ListViewItemsLoops
                Dim ProjectId As Integer = CInt(Item.Tag)
                ModDatabaseCommon.DeleteProjectGroupProject(ProjectGroupId, ProjectId)
                ProjectsRemoved = True

                With ProgressBar1
                    .Value += 1
                End With

                Application.DoEvents()
            Next

            ' If any deletion throws, the loop stops, earlier deletions stay, and the list is left
            ' uncleared.
            lvProjects.Items.Clear()
            lblStatus.Text = "Process is complete"
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

End Class
