' Shows the compile errors recorded for the projects of one project group. On load it lists each
' distinct error message with how many error rows it has across the group. Picking a message fills
' two detail lists: per-project counts for that message, and the individual error rows.
' Double-clicking either detail list opens that project's conversion results. Every query filters
' on the group id that the constructor stores, so the id must be set before the form loads.
Option Explicit On
Option Infer Off

Public Class frmCompileErrorsForGroup
    '----------------------------------------------------
    'MODULE: frmCompileErrorsForGroup
    '
    '----------------------------------------------------
    Dim mProjectGroupId As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal projectGroupId As Integer)
        ' Chaining to Me.New builds the designer controls first; the id is only read later, when
        ' Load runs the queries.
        Me.New()

        mProjectGroupId = projectGroupId

    End Sub


    Private Sub frmCompileErrorsForGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCompileErrors()
    End Sub

    ''' <summary>
    ''' All three lists are cleared so that a reload never mixes with old rows. Grouping counts
    ''' every error row, so three projects with two rows each of one message give a single row with
    ''' count 6.
    ''' </summary>
    Private Sub LoadCompileErrors()
        Try
            ErrorsListView.Items.Clear()
            ProjectsListView.Items.Clear()
            ErrorCodesListView.Items.Clear()
            Dim sqlStr As String = String.Format("select e.ErrorMessage, Count(*)" & _
                    " from ProjectErrorCodes e" & _
                    " inner join Projects p" & _
                    " on e.ProjectId = p.ProjectId" & _
                    " where p.ProjectGroupUid = {0}" & _
                    " group by e.ErrorMessage" & _
                    " order by e.ErrorMessage", mProjectGroupId)
            Dim newListVwItem As ListViewItem
            Dim errorMessage As String
            Dim count As Integer
            ' Column 0 is the message and column 1 the count; CInt converts whatever integer type
            ' the provider returns for Count(*).
            For Each myrow As DataRow In ExecSqlReturnDataRows(sqlStr)
                errorMessage = CStr(myrow(0))
                count = CInt(myrow(1))
                newListVwItem = New ListViewItem(errorMessage)
                newListVwItem.SubItems.Add(CStr(count))
                ErrorCodesListView.Items.Add(newListVwItem)
            Next
            ErrorCodesListView.SetColors()
            ErrorCodesListView.EnableColumnSorting()
        Catch ex As Exception
            ' Any failure is passed to HandleException, and the lists keep whatever rows were
            ' already added.
            HandleException(ex)
        End Try

    End Sub

    Private Sub ErrorCodesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorCodesListView.SelectedIndexChanged
        Dim lvItem As ListViewItem
        lvItem = ErrorCodesListView.SelectedItem()
        ' Selection changes with nothing selected are ignored, so the detail lists keep their
        ' previous contents.
        If lvItem Is Nothing Then
            Exit Sub
        End If
        Dim errorMessage As String
        errorMessage = lvItem.Text
        LoadErrorForProject(errorMessage)
        LoadErrorsForGroup(errorMessage)

    End Sub
    ''' <summary>
    ''' Only FileName and Body are shown, although more columns are selected. The Tag holds
    ''' ProjectId (column 6), which ProjectsListView_DoubleClick reads back.
    ''' </summary>
    Private Sub LoadErrorsForGroup(ByVal errorMessage As String)
        ProjectsListView.Items.Clear()
        Dim sqlStr As String = "select p.Name, FileName, e.Body, e.RawError, e.Entity, ProjectErrorCodeId, e.ProjectId" & _
                " from ProjectErrorCodes e" & _
                " inner join Projects p" & _
                " on e.ProjectId = p.ProjectId" & _
                " where p.ProjectGroupUid = {1}" & _
                " and e.ErrorMessage = '{0}'"
        ' Apostrophes are doubled so that a message such as can't stays one SQL literal, 'can''t'.
        ' The integer group id needs no quoting.
        sqlStr = String.Format(sqlStr, Replace(errorMessage, "'", "''"), mProjectGroupId)
        Dim newListVwItem As ListViewItem
        For Each myRow As DataRow In ExecSqlReturnDataRows(sqlStr)
            newListVwItem = New ListViewItem(CStr(myRow(1)))
            newListVwItem.SubItems.Add(myRow(2))
            newListVwItem.Tag = myRow(6)
            ProjectsListView.Items.Add(newListVwItem)
        Next
        ProjectsListView.EnableColumnSorting()
        ProjectsListView.SetColors()
    End Sub
    ''' <summary>
    ''' Gives one row per project name with that project's count for the message. The name goes into
    ''' Tag, because no project id is selected here.
    ''' </summary>
    Private Sub LoadErrorForProject(ByVal errorMessage As String)
        Try
            ErrorsListView.Items.Clear()
            Dim sqlStr As String = "select p.Name, e.errorMessage, Count(*)" & _
                    " from ProjectErrorCodes e" & _
                    " inner join Projects p" & _
                    " on e.ProjectId = p.ProjectId" & _
                    " where p.ProjectGroupUid = {0}" & _
                    " and e.ErrorMessage = '{1}'" & _
                    " group by p.Name, e.ErrorMessage" & _
                    " order by p.Name"
            ' Here the group id is {0} and the quoted message is {1}, the reverse of
            ' LoadErrorsForGroup.
            sqlStr = String.Format(sqlStr, mProjectGroupId, Replace(errorMessage, "'", "''"))
            Dim newListVwItem As ListViewItem
            ' This reads through ModOleDb.ExecSqlReturnDataTable and iterates its Rows, unlike the
            ' other two loaders.
            For Each myrow As DataRow In ModOleDb.ExecSqlReturnDataTable(sqlStr).Rows
                newListVwItem = New ListViewItem(CStr(myrow(0)))
                newListVwItem.SubItems.Add(myrow(1))
                newListVwItem.SubItems.Add(myrow(2))
                newListVwItem.Tag = myrow(0)
                ErrorsListView.Items.Add(newListVwItem)
            Next
            ErrorsListView.SetColors()
            ErrorsListView.EnableColumnSorting()
            ' Counts list rows, which are projects, so projects with 4 and 1 errors show "2
            ' errors".
            ToolStripStatusLabel1.Text = String.Format("{0} errors", ErrorsListView.Items.Count)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


    Private Sub ProjectsListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectsListView.DoubleClick
        Try
            Dim lvItem As ListViewItem = ProjectsListView.SelectedItem()
            If lvItem Is Nothing Then
                Exit Sub
            End If
            ' Tag was set from ProjectId in LoadErrorsForGroup. The results form opens with an
            ' undetermined Visual Studio version and the Files view.
            Dim projectId As Integer = CInt(lvItem.Tag)
            Dim myForm As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Files)
            myForm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ErrorsListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ErrorsListView.DoubleClick
        Try
            Dim lvItem As ListViewItem = ErrorsListView.SelectedItem()
            If lvItem Is Nothing Then
                Exit Sub
            End If
            ' A row counts one project's errors of the code, so it opens the project, as the
            ' projects list does; its Tag is the project's name.
            Dim projectId As Integer = ModDatabaseCommon.FindProject(CStr(lvItem.Tag))
            Dim myForm As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Files)
            myForm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
