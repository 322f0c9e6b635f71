''' <summary>
''' Presents the compiler errors recorded for one project group as a dashboard. On load, UpdateList
''' groups the project_errors rows by error text and number into ErrorListView, and shows the total
''' in a label. Selecting an error row calls UpdateFileList, which fills ErrorTextListView with the
''' code files of the affected projects. Each file row's tag holds "errorId|vbprojId": the fix
''' dialog uses the first part, while the Open Project and Create Project Group actions use the
''' second. Create Project Group works from the rows currently in the file list, so an error must be
''' selected first. Every query uses the group id stored by the constructor.
''' </summary>
Public Class CompilerErrorsForm
    ''' <summary>
    ''' The group passed to the constructor. Later refreshes query this group, which the title
    ''' names.
    ''' </summary>
    Private m_projGroup As Integer
    ''' <summary>
    ''' Stores the group before the form loads, because the Load handler's first UpdateList reads
    ''' m_projGroup; the title shows the group name looked up from the database.
    ''' </summary>
    Sub New(ByVal nProjGroup As Integer)
        InitializeComponent()

        m_projGroup = nProjGroup

        Me.Text = "Error Dashboard - " & ModDatabaseCommon.GetProjectGroupName(nProjGroup)
    End Sub

    ''' <summary>
    ''' Rebuilds the error list from scratch and also clears the file list, since its rows belonged
    ''' to an error row that is removed. Any failure goes to HandleException with both lists already
    ''' emptied.
    ''' </summary>
    Private Sub UpdateList()
        Try
            ErrorTextListView.Items.Clear()
            ErrorListView.Items.Clear()
            ' CType throws on non-numeric text, and the Catch below handles it; the LostFocus path
            ' screens the text with IsNumeric first.
            Dim strActualLength As Integer = CType(TextLengthBox.Text, Integer)

            Dim strSQlGetErrors As String
            ' Counts each ErrorText/ErrorNbr pair over error rows whose project link belongs to
            ' the group. Cnt is the total number of occurrences and Prj is the number of distinct
            ' projects; order by 4 sorts on Prj, so errors spread across the most projects come
            ' first.
            strSQlGetErrors = String.Format( _
                                        "Select ErrorText, ErrorNbr, Count(ErrorText) as 'Cnt', count( distinct ProjectID ) as 'Prj' from project_errors where projGrpProj_ID in " & _
                                        "(select pgp.pgp_id from project_errors pe inner join ProjectGroup_Project pgp on pe.projgrpproj_id = pgp.pgp_id where pgp.pg_id = {0}) " & _
                                        "group by ErrorText, ErrorNbr order by 4 DESC", _
                                        m_projGroup, strActualLength)


            Dim lvi As ListViewItem

            'Fill Error and associated columns then fill out body
            Dim nTotalErrors As Integer = 0
            For Each row As DataRow In ModDatabaseCommon.ExecSqlReturnDataRows(strSQlGetErrors)
                Dim strErrorText As String = row.Item(0).ToString
                Dim strErrorNbr As String = row.Item(1).ToString
                ' Columns 2 and 3 are the counts, converted implicitly to Integer.
                Dim nErrors As Integer = row.Item(2)
                Dim nProjects As Integer = row.Item(3)

                lvi = New ListViewItem(strErrorText)
                lvi.SubItems.Add(strErrorNbr)
                lvi.SubItems.Add(nErrors)
                lvi.SubItems.Add(nProjects)
                ErrorListView.Items.Add(lvi)

                ' Sums occurrences rather than distinct errors, so rows with counts 5 and 3 show
                ' 8.
                nTotalErrors += nErrors
            Next

            ErrorListView.SetColors()
            ErrorListView.EnableColumnSorting()
            ErrorCountLabel.Text = nTotalErrors

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


    Private Sub frmConversionResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateList()
    End Sub

    ''' <summary>
    ''' Does nothing when no row is selected; otherwise the file list is reloaded for the error text
    ''' in the first column.
    ''' </summary>
    Private Sub ErrorListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ErrorListView.SelectedIndexChanged
        Dim lvi As ListViewItem = ErrorListView.SelectedItem
        If lvi Is Nothing Then Return

        Dim errorText As String = lvi.Text
        UpdateFileList(errorText)
    End Sub

    ''' <summary>
    ''' Lists every code file of each project in the group that has an error with exactly this text,
    ''' not only the file that failed. A project with 20 files and one matching error gives 20 rows,
    ''' and two matching errors give 40.
    ''' </summary>
    Private Sub UpdateFileList(ByVal errortext As String)
        ErrorTextListView.Items.Clear()

        Dim strSQlGetErrors As String
        ' Single quotes are doubled so that an error message containing an apostrophe does not end
        ' the SQL string literal.
        strSQlGetErrors = _
                String.Format("Select VS_VBCodeFiles.FileName, VS_VBCodeFiles.ProjectName, Directory, VS_VBCodeFiles.Assembly, FN_AbbrevName, VS_VBCodeFiles.Type, VS_VBCodeFiles.VbprojID, project_errors.id " & _
                                "from project_errors " & _
                                "inner join ProjectGroup_Project on project_errors.projGrpProj_ID = ProjectGroup_Project.pgp_id " & _
                                "inner join vs_vbprojects on ProjectGroup_Project.projectID = vs_vbprojects.vbprojID " & _
                                "inner join vs_vbcodefiles on vs_vbcodefiles.vbprojid = vs_vbprojects.vbprojid " & _
                                "where projGrp_ID = {0} and ErrorText = '{1}'", _
                           m_projGroup, Replace(errortext, "'", "''"))

        For Each row As DataRow In ModDatabaseCommon.ExecSqlReturnDataRows(strSQlGetErrors)
            Dim strFileName As String = row.Item(0).ToString
            Dim strProjName As String = row.Item(1).ToString
            Dim strDirectory As String = row.Item(2).ToString
            Dim strAssembly As String = row.Item(3).ToString
            Dim strShortName As String = row.Item(4).ToString
            Dim strType As String = row.Item(5).ToString
            Dim nVbprojID As Integer = row.Item(6)
            Dim nId As Integer = row.Item(7)

            Dim lvi = New ListViewItem(strFileName)
            ' Packs the error id and project id together; for example, "42|7" means error 42 in
            ' project 7.
            lvi.Tag = nId & "|" & nVbprojID
            lvi.SubItems.Add(strProjName)
            lvi.SubItems.Add(strDirectory)
            lvi.SubItems.Add(strAssembly)
            lvi.SubItems.Add(strShortName)
            lvi.SubItems.Add(strType)
            ErrorTextListView.Items.Add(lvi)

        Next

        ErrorTextListView.SetColors()
        ErrorTextListView.EnableColumnSorting()
    End Sub

    Private Sub TextLengthBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLengthBox.KeyUp
        ' Enter moves focus to the error list, which raises LostFocus on the box and so refreshes
        ' the list.
        If e.KeyCode = Keys.Enter Then
            ErrorListView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only when the text is numeric; otherwise both lists keep their current rows.
    ''' </summary>
    Private Sub TextLengthBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextLengthBox.LostFocus
        Try
            Dim strText As String = TextLengthBox.Text
            If IsNumeric(strText) Then
                UpdateList()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub TextLengthBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextLengthBox.TextChanged
    End Sub

    Private Sub ErrorTextListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ErrorTextListView.DoubleClick
        OpenCompileErrorFix()
    End Sub

    ''' <summary>
    ''' Opens the fix dialog modally for the project_errors id taken from the selected file row; the
    ''' dashboard is not reloaded when the dialog closes.
    ''' </summary>
    Private Sub OpenCompileErrorFix()
        Try
            Dim lvi As ListViewItem = ErrorTextListView.SelectedItem()
            If lvi Is Nothing Then Return

            Dim str() As String = Split(lvi.Tag, "|")
            Dim nId As Integer = str(0)

            Dim frm As frmCompilerErrorFix
            frm = New frmCompilerErrorFix(nId)
            frm.ShowDialog()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub DetailsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        OpenCompileErrorFix()
    End Sub

    Private Sub OpenProjectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenProjectMenuItem.Click
        Try
            Dim lvi As ListViewItem = ErrorTextListView.SelectedItem
            If lvi Is Nothing Then Return

            Dim str() As String = Split(lvi.Tag, "|")
            Dim nVbprojID As Integer = str(1)

            Dim frm As frmProjectConversionResults
            ' The results window opens modelessly, so it can stay open beside the dashboard.
            frm = New frmProjectConversionResults(nVbprojID, VisualStudioVersionEnum.Undetermined, InitialView.Files)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub TextLengthBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextLengthBox.Click

    End Sub

    Private Sub CreateProjectGroupMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateProjectGroupMenuItem.Click
        Try
            Dim lvi As ListViewItem = ErrorListView.SelectedItem
            If lvi Is Nothing Then Return

            Dim strErrorNbr As String = lvi.SubItems(1).Text
            Dim strErrorText As String = lvi.Text
            ' The group name joins the selected error's text and number with " - ".
            Dim strGroupName As String = strErrorText & " - " & strErrorNbr
            Dim nNewGroup As Integer = ModDatabaseCommon.GetOrInsertProjectGroupNamed(strGroupName)

            ' Project ids come from the file list, which repeats a project once per file, so
            ' duplicates are skipped before the projects are linked to the new group.
            Dim lstProjects As New List(Of Integer)
            For Each lviFile As ListViewItem In ErrorTextListView.Items
                Dim nVbprojID As Integer = Split(lviFile.Tag, "|")(1)
                If Not lstProjects.Contains(nVbprojID) Then
                    lstProjects.Add(nVbprojID)
                End If
            Next

            For Each nProjectID As Integer In lstProjects
                ModDatabaseCommon.InsertProjectGroupProject(nNewGroup, nProjectID)
            Next

            Dim frm As frmMultipleProjects
            frm = New frmMultipleProjects(nNewGroup)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CompileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompileButton.Click
        ' The dashboard is not reloaded after compiling; new results appear only when UpdateList
        ' runs again, through the length box or by reopening the form.
        modVbtocs.CompileExecutables()
    End Sub
End Class
