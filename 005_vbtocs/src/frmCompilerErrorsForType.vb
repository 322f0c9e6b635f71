''' <summary>
''' Lists every compiler error stored for one error type, using an SQL resource formatted with
''' ErrorTypeId. On load it fills the list view, the detail labels and two dictionaries, each keyed
''' by row column 0, which is also kept in each item's Tag. Selecting an item or clicking the
''' project link reads that Tag to look up the matching project. ErrorTypeId must be set before the
''' form loads, because the load handler reads it only once.
''' </summary>
Public Class frmCompilerErrorsForType
    Public ErrorTypeId As Integer

    ''' <summary>
    ''' Both maps are keyed by the error id from row column 0. The first holds the project id from
    ''' column 15, and the second holds the project name from column 2.
    ''' </summary>
    Public ProjectIdForErrors As New Dictionary(Of Integer, Integer)
    Public ProjectNameForErrors As New Dictionary(Of Integer, String)

    Private Sub frmCompilerErrors_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ShowCompilerErrors()
    End Sub

    Private Sub ShowCompilerErrors()
        Try
            Text = "Compiler errors for type " & ErrorTypeId
            ProjectLink.Text = String.Empty

            ErrorTypeIdLabel.Text = ErrorTypeId
            ErrorsListView.Items.Clear()

            ' Rebuilt on each load so that ids from an earlier load cannot collide with the Add
            ' calls below.
            ProjectIdForErrors = New Dictionary(Of Integer, Integer)
            ProjectNameForErrors = New Dictionary(Of Integer, String)

            Dim sql As String = My.Resources.SqlGetCompilerErrorsForType
            sql = String.Format(sql, ErrorTypeId)

            ' Fields shared by the whole error type come from the first row only. With no rows,
            ' the labels keep their old text and the count reads 0.
            Dim firstRow As Boolean = True
            For Each Row As DataRow In ModOleDb.ExecSqlReturnDataTable(sql).Rows
                If firstRow = True Then
                    firstRow = False
                    WarningLevelLabel.Text = Row(3)
                    UrlLink.Text = Row(6)
                    CSharpErrorCodeLabel.Text = Row(4)
                    CSharpErrorMessageLabel.Text = Row(5)
                    SeverityLabel.Text = Row(16)
                End If

                Dim lvi As New ListViewItem(CStr(Row(1)))
                lvi.SubItems.Add(Row(7))
                lvi.SubItems.Add(Row(8))
                lvi.SubItems.Add(Row(12))
                lvi.SubItems.Add(Row(13))
                lvi.SubItems.Add(Row(14))

                lvi.Tag = Row(0)

                ' Add throws on a repeated id. The catch then ends the load with only the earlier
                ' rows listed.
                ProjectIdForErrors.Add(CInt(Row(0)), CInt(Row(15)))
                ProjectNameForErrors.Add(CInt(Row(0)), CStr(Row(2)))

                ErrorsListView.Items.Add(lvi)
            Next

            ErrorsListView.SetColors()
            ErrorsListView.EnableColumnSorting()
            StatusLabel.Text = String.Format("Count: {0:N0}", ErrorsListView.Items.Count)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ErrorsListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ErrorsListView.SelectedIndexChanged
        Try
            Dim lvi As ListViewItem = ErrorsListView.SelectedItem
            If lvi Is Nothing = True Then
                Return
            End If

            ProjectLink.Text = ProjectNameForErrors(CInt(lvi.Tag))

            ' SubItems(0) is the item text, so indexes 3, 4 and 5 hold row columns 12, 13 and 14.
            VbEditor.Text = lvi.SubItems(3).Text
            CSharpBeforeEditor.Text = lvi.SubItems(4).Text
            CSharpAfterEditor.Text = lvi.SubItems(5).Text

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ProjectLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ProjectLink.LinkClicked
        Try
            Dim lvi As ListViewItem = ErrorsListView.SelectedItem
            If lvi Is Nothing = True Then
                Return
            End If

            Dim errorId As Integer = CInt(lvi.Tag)
            Dim projId As Integer = ProjectIdForErrors(errorId)
            Dim pcr As New frmProjectConversionResults(projId, VisualStudioVersionEnum.Undetermined, InitialView.Errors)
            pcr.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


    Private Sub EditErrorTypeLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EditErrorTypeLink.LinkClicked
        ' The dialog is modal and disposed on close, and this list is not reloaded afterwards.
        Using f As New frmEditErrorType()
            f.ErrorTypeId = ErrorTypeId
            f.ShowDialog()
        End Using
    End Sub

    Private Sub UrlLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UrlLink.LinkClicked
        OpenWebPage(UrlLink.Text)
    End Sub
End Class
