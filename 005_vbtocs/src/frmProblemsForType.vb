Public Class frmProblemsForType
    Public ProblemTypeId As Integer
    'This dictionary of a project is indexed by the Problem ID
    Public ProjectIdForProblems As New Dictionary(Of Integer, Integer)
    ' The name of the project where each problem was found.
    ' Indexed by the Problem ID
    Public ProjectNameForProblems As New Dictionary(Of Integer, String)

    Private Sub frmProblemsForType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ProblemTypeId must be set before the form is shown, since Load reads it.
        PopulateProblems()

    End Sub

    Private Sub PopulateProblems()
        Try
            Text = "Problems for a problem type " & ProblemTypeId

            llProject.Text = String.Empty

            lblProblemTypeId.Text = ProblemTypeId

            lvProblems.Items.Clear()
            ' New dictionaries, so a reload cannot hit duplicate keys left from the earlier load.
            ProjectIdForProblems = New Dictionary(Of Integer, Integer)
            ProjectNameForProblems = New Dictionary(Of Integer, String)

            ' Here we create 2 dictionaries to hold each problem-project relationship
            ' One is keyed with the problem ID and contains the project name
            ' The other is keyed with the problem ID and contains the project record ID

            Dim sSQL As String = My.Resources.PROBLEMS_FOR_TYPE
            sSQL = String.Format(sSQL, ProblemTypeId)

            Dim bFirst As Boolean = True

            ' Columns used: 0 project id, 1 problem id, 2 details, 3 long description, 4 short
            ' description, 5 severity, 6 project name, 7 value.
            For Each oRow As DataRow In ModOleDb.ExecSqlReturnDataTable(sSQL).Rows
                ' Description and severity are taken from the first row only. If there are no
                ' rows, the placeholder label texts stay.
                If bFirst Then
                    bFirst = False
                    ' DBNull is replaced with an empty string before it is assigned to a label's
                    ' Text.
                    If IsDBNull(oRow.Item(4)) Then oRow.Item(4) = String.Empty
                    lblShortDescription.Text = oRow.Item(4)

                    If IsDBNull(oRow.Item(3)) Then oRow.Item(3) = String.Empty
                    lblLongDescription.Text = oRow.Item(3)

                    If IsDBNull(oRow.Item(5)) Then oRow.Item(5) = String.Empty
                    lblSeverity.Text = oRow.Item(5)
                End If

                If IsDBNull(oRow.Item(7)) Then oRow.Item(7) = String.Empty
                Dim olvi As New System.Windows.Forms.ListViewItem(CStr(oRow.Item(7)))
                If IsDBNull(oRow.Item(2)) Then oRow.Item(2) = String.Empty
                olvi.SubItems.Add(oRow.Item(2))

                olvi.Tag = oRow.Item(1) 'problem id
                ' Problem ids must be unique in the query result. A duplicate makes Add throw, so
                ' the later rows are not listed and the status count is not updated.
                ProjectIdForProblems.Add(oRow.Item(1), oRow.Item(0)) 'problem id, project id
                ProjectNameForProblems.Add(oRow.Item(1), oRow.Item(6)) 'problem id, project name
                lvProblems.Items.Add(olvi)
            Next

            lvProblems.SetColors()
            lvProblems.EnableColumnSorting()

            ToolStripStatusLabel1.Text = String.Format("Problems found: {0}", lvProblems.Items.Count)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub lvProblem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProblems.SelectedIndexChanged
        Try
            Dim olvi As ListViewItem = lvProblems.SelectedItem
            If olvi Is Nothing Then Exit Sub

            ' Tag holds the problem id set while populating, which is the key of both
            ' dictionaries.
            Dim iProblemId As Integer = olvi.Tag
            llProject.Text = ProjectNameForProblems(iProblemId)
            seVB.Text = olvi.SubItems(1).Text

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llProject_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llProject.LinkClicked
        Try
            Dim olvi As ListViewItem = lvProblems.SelectedItem
            If olvi Is Nothing Then Exit Sub

            Dim iProblemId As Integer = olvi.Tag

            'The dictionary "ProjectIdForProblems" is keyed with the problem ID
            Dim iProjectId As Integer = ProjectIdForProblems(iProblemId)

            Dim oFrm As New frmProjectConversionResults(iProjectId, VisualStudioVersionEnum.Undetermined, InitialView.Problems)
            oFrm.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llEditProblemType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEditProblemType.LinkClicked
        Dim oFrm As New frmEditProblemType
        oFrm.ProblemTypeId = ProblemTypeId
        ' The list is not reloaded after the dialog closes.
        oFrm.ShowDialog()
    End Sub

    Private Sub llCreateProjectGroup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCreateProjectGroup.LinkClicked
        Try
            ' Create the project group if it doesn't exist yet
            Dim sProjectGroupName As String = "Problem type " & ProblemTypeId & " in " & lblShortDescription.Text
            ' The group is reused by name and emptied first, so it holds only the projects listed
            ' now.
            Dim iProjectGroupId As Integer = GetOrInsertProjectGroupNamed(sProjectGroupName)

            'Delete all of its projects
            DeleteProjectGroupProjects(iProjectGroupId)
            'Insert the projects for the problems found into the project group
            Dim dProjectsAdded As New Dictionary(Of String, Integer)
            For Each lvi As ListViewItem In lvProblems.Items
                Dim sProjectName As String = ProjectNameForProblems(CInt(lvi.Tag))
                ' Several problems can share a project, so each project name is inserted only
                ' once.
                If dProjectsAdded.ContainsKey(sProjectName) = False Then
                    InsertProjectGroupProject(iProjectGroupId, sProjectName)
                    dProjectsAdded.Add(sProjectName, 0)
                End If
            Next

            ' Show this project group
            Dim oFrm As New frmMultipleProjects(iProjectGroupId)
            oFrm.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
