''' <summary>
''' Lists the compiler errors of one project group, grouped by error number and by the first N
''' characters of the error text, where N comes from the text box. Selecting a grouped row fills a
''' second list with the individual errors that match it, and each of those rows is tagged
''' "errorId,projectId". From that second list the user can open an error's detail dialog or its
''' project's results. From the first list the user can build a new project group out of the
''' projects that hit the chosen error. The prefix length used for grouping is stored so that the
''' detail query matches on the same prefix.
''' </summary>
Public Class frmCompilerErrorTextForGroup
    ''' <summary>
    ''' Set once in the constructor; both queries restrict their rows to projects in this group.
    ''' </summary>
    Private m_ProjectGroupId As Integer
    ''' <summary>
    ''' Holds the prefix length from the last grouping load, so that LoadErrors matches the prefix
    ''' shown in the summary even if the text box has been edited since.
    ''' </summary>
    Private m_TextLength As Integer

    Public Sub New(ByVal projectGroupId As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_ProjectGroupId = projectGroupId
        Me.Text = "Compiler Error Texts For " & GetProjectGroupName(projectGroupId)
    End Sub

    ''' <summary>
    ''' Clears both lists first, because detail rows from an earlier grouping would no longer match
    ''' any summary row.
    ''' </summary>
    Private Sub LoadCompilerErrors()
        Try
            lvErrors.Items.Clear()
            lvErrorText.Items.Clear()

            ' CInt throws on text that is not a number. The Catch below passes that error to
            ' HandleException, and the lists stay empty.
            Dim textLength As Integer = CInt(txtTextLength.Text)
            m_TextLength = textLength
            ' {0} is the group id and {1} is the prefix length. With length 16, "Option Strict On
            ' disallows X" and "Option Strict On disallows Y" both cut to "Option Strict On" and
            ' merge into one row. The third column counts error rows and the fourth counts
            ' distinct project names.
            Dim sSql As String = String.Format("select errornumber, substring(errortext, 1, {1}), count(*), " & _
                                               "count(distinct p.namewithoutdirectory) " & _
                                               "from compilererror c " & _
                                               "join project p on c.projectid=p.id " & _
                                               "where projectid in (select projectid from projectgroupproject where projectgroupid={0}) " & _
                                               "group by errornumber, substring(errortext, 1, {1}) " & _
                                               "order by count(*) desc", m_ProjectGroupId, textLength)
            ' Sums the row counts of every group, so the label shows the total number of errors
            ' and not the number of groups.
            Dim compilerErrors As Integer = 0
            For Each row As DataRow In ExecSqlReturnDataRows(sSql)
                Dim errorNumber As String = CStr(row(0))
                Dim errorText As String = CStr(row(1))
                Dim total As Integer = CInt(row(2))
                Dim projects As Integer = CInt(row(3))
                Dim item As System.Windows.Forms.ListViewItem = New ListViewItem(errorNumber)
                item.SubItems.Add(errorText)
                item.SubItems.Add(CStr(total))
                item.SubItems.Add(CStr(projects))
                lvErrorText.Items.Add(item)
                compilerErrors += total
            Next

            lvErrorText.SetColors()
            lvErrorText.EnableColumnSorting()
            lblCompilerErrors.Text = CStr(compilerErrors)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


    Private Sub frmCompilerErrorTextForGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCompilerErrors()
    End Sub


    ''' <summary>
    ''' The selection is Nothing when a row is deselected, and then the detail list is left as it
    ''' is.
    ''' </summary>
    Private Sub lvErrorText_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvErrorText.SelectedIndexChanged
        Dim item As ListViewItem = lvErrorText.SelectedItem
        If item Is Nothing Then
            Exit Sub
        End If
        Dim errorText As String = item.SubItems(1).Text
        LoadErrors(errorText)
    End Sub


    Private Sub LoadErrors(ByVal errorText As String)
        lvErrors.Items.Clear()
        ' Callers only reach this with a row selected, so SelectedItem is not Nothing here.
        Dim errorNumber As String = lvErrorText.SelectedItem.Text
        ' The group id is formatted into the text. The error number, prefix length and prefix are
        ' bound to the three ? placeholders in that order.
        Dim sSql As String = String.Format("select p.vsversion, p.namewithoutdirectory, vblinetext, beforelinetext, afterlinetext, errortext, c.id, p.id " & _
                                           "from compilererror c join project p on c.projectid=p.id " & _
                                           "where projectid in (select projectid from projectgroupproject where projectgroupid={0}) " & _
                                           "and errornumber = ? and substring(errortext, 1, ?) = ?", m_ProjectGroupId)
        For Each row As DataRow In ExecSqlReturnDataRows(sSql, errorNumber, m_TextLength, errorText)
            Dim vsVersion As String = CStr(row(0))
            Dim projectName As String = CStr(row(1))
            Dim vbLine As String = CStr(row(2))
            Dim beforeLine As String = CStr(row(3))
            Dim afterLine As String = CStr(row(4))
            Dim errText As String = CStr(row(5))
            Dim errorId As Integer = CInt(row(6))
            Dim projectId As Integer = CInt(row(7))
            Dim item As ListViewItem = New ListViewItem(vsVersion)
            ' Other handlers split this tag on the comma: LoadErrorFix reads index 0, and the
            ' open-project and create-group handlers read index 1.
            item.Tag = CStr(errorId) & "," & CStr(projectId)
            item.SubItems.Add(projectName)
            item.SubItems.Add(vbLine)
            item.SubItems.Add(beforeLine)
            item.SubItems.Add(afterLine)
            item.SubItems.Add(errText)
            lvErrors.Items.Add(item)
        Next
        lvErrors.SetColors()
        lvErrors.EnableColumnSorting()
    End Sub

    ''' <summary>
    ''' Moving focus away from the text box raises its LostFocus handler, so Enter reloads the
    ''' grouping with the new length.
    ''' </summary>
    Private Sub txtTextLength_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextLength.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            lvErrorText.Focus()
        End If
    End Sub

    Private Sub txtTextLength_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextLength.LostFocus
        Try
            Dim textLength As String = txtTextLength.Text
            ' Text that is not numeric skips the reload and leaves both lists showing the previous
            ' length.
            If IsNumeric(textLength) Then
                LoadCompilerErrors()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub txtTextLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextLength.TextChanged

    End Sub


    Private Sub lvErrors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvErrors.DoubleClick
        LoadErrorFix()
    End Sub


    ''' <summary>
    ''' Shared by the double-click and the Details menu item. It opens the selected error modally.
    ''' </summary>
    Private Sub LoadErrorFix()
        Try
            Dim item As ListViewItem = lvErrors.SelectedItem
            If item Is Nothing Then
                Exit Sub
            End If
            Dim errorId As Integer = CInt(Split(CStr(item.Tag), ",")(0))
            Dim form As frmCompilerErrorFix = New frmCompilerErrorFix(errorId)
            form.ShowDialog()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click
        LoadErrorFix()
    End Sub

    Private Sub OpenProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenProjectToolStripMenuItem.Click
        Try
            Dim item As ListViewItem = lvErrors.SelectedItem
            If item Is Nothing Then
                Exit Sub
            End If

            Dim projectId As Integer = CInt(Split(CStr(item.Tag), ",")(1))

            ' Opened modeless with an undetermined Visual Studio version, so the user can keep
            ' working in this form.
            Dim form As frmProjectConversionResults = New frmProjectConversionResults(projectId, ModCommon.VisualStudioVersionEnum.Undetermined, InitialView.Files)
            form.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub txtTextLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextLength.Click

    End Sub

    ''' <summary>
    ''' Names the new group "number - prefix" and fills it from the rows currently in lvErrors.
    ''' Those rows were loaded for the most recent selection in lvErrorText.
    ''' </summary>
    Private Sub CreateProjectGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateProjectGroupToolStripMenuItem.Click
        Try
            Dim item As ListViewItem = lvErrorText.SelectedItem
            If item Is Nothing Then
                Exit Sub
            End If
            Dim errorText As String = item.SubItems(1).Text
            Dim errorNumber As String = item.Text

            Dim projectGroupName As String = errorNumber & " - " & errorText
            ' The new group's id is kept apart, so this form's queries still use the one it was
            ' opened with.
            Dim newProjectGroupId As Integer = GetOrInsertProjectGroupNamed(projectGroupName)

            ' A project can have many matching errors, so its id is collected only once before any
            ' group rows are inserted.
            Dim projectIds As List(Of Integer) = New List(Of Integer)
            For Each item2 As ListViewItem In lvErrors.Items
                Dim projectId As Integer = CInt(Split(CStr(item2.Tag), ",")(1))
                If Not projectIds.Contains(projectId) Then
                    projectIds.Add(projectId)
                End If
            Next

            For Each projectId As Integer In projectIds
                InsertProjectGroupProject(newProjectGroupId, projectId)
            Next

            Dim frm As frmMultipleProjects = New frmMultipleProjects(newProjectGroupId)
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the work to CompileExecutables. Nothing on this form depends on its result.
    ''' </summary>
    Private Sub btnCompileExecutables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompileExecutables.Click
        CompileExecutables()
    End Sub


End Class
