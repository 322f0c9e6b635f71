Public Class frmEditCompilerErrorTypes

    Private Sub frmEditCompilerErrorTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call FillListView()
            ToolStripStatusLabel1.Text = String.Format("There are {0} Error types", lvErrors.Items.Count)


        Catch ex As Exception
            ' A failed load is only logged, leaving the list empty or partly filled.
            HandleException(ex)
        End Try
    End Sub

    Private Sub FillListView()

        Dim sSql As String = "SELECT * FROM ErrorTypes"
        Dim dr As DataRow
        Dim itm As ListViewItem

        'Clear the listview
        lvErrors.Items.Clear()

        ' SELECT * is read by position: column 0 is the id kept in Tag, column 1 fills the first
        ' column, and columns 2 to 6 fill the subitems in header order, so reordering table
        ' columns shifts the display.
        For Each dr In ModOleDb.ExecSqlReturnDataTable(sSql).Rows
            'add items
            itm = New ListViewItem(CStr(dr.Item(1)))
            With itm.SubItems
                .Add(dr.Item(2))
                .Add(dr.Item(3))

                ' Columns 4 and 5 may be null and become empty text; a null in columns 2, 3 or 6
                ' fails the string conversion and stops the fill.
                If IsDBNull(dr.Item(4)) Then dr.Item(4) = String.Empty
                .Add(dr.Item(4))

                If IsDBNull(dr.Item(5)) Then dr.Item(5) = String.Empty
                .Add(dr.Item(5))

                .Add(dr.Item(6))

            End With
            ' Both menu handlers read this back with CInt, so the id must be integer-convertible.
            itm.Tag = dr.Item(0)
            lvErrors.Items.Add(itm)
        Next

        lvErrors.SetColors()
        lvErrors.EnableColumnSorting()

    End Sub

    Private Sub lvErrors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvErrors.DoubleClick
        Call BrowseTypeErrors()
    End Sub
    ''' <summary>
    ''' Display all compiler errors associated with an error type.
    ''' </summary>
    Private Sub BrowseTypeErrors()


        Try

            Dim itmErrType As ListViewItem
            Dim iErrorTypeId As Integer
            Dim frm As frmCompilerErrorsForType

            'get the current selected errror type
            itmErrType = lvErrors.SelectedItem
            ' With no row selected, nothing opens and nothing is reported.
            If itmErrType Is Nothing Then Exit Sub

            'retrieve the error id from the Tag property
            iErrorTypeId = CInt(itmErrType.Tag)

            'display all errors for this type
            frm = New frmCompilerErrorsForType
            frm.ErrorTypeId = iErrorTypeId
            ' Show is modeless, so this list stays open and is not reloaded.
            frm.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Display a form where the user can edit fields in a compiler error type.
    ''' </summary>
    Private Sub EditCompilerErrorTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCompilerErrorTypeToolStripMenuItem.Click

        Try

            Dim itmErrType As ListViewItem
            Dim iErrorTypeId As Integer
            Dim frm As frmEditErrorType

            'get the current selected errror type
            itmErrType = lvErrors.SelectedItem
            If itmErrType Is Nothing Then Exit Sub

            'retrieve the error id from the Tag property
            iErrorTypeId = CInt(itmErrType.Tag)

            frm = New frmEditErrorType
            frm.ErrorTypeId = iErrorTypeId
            frm.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub BrowseCompilerErrorsForTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseCompilerErrorsForTypeToolStripMenuItem.Click
        Call BrowseTypeErrors()
    End Sub
End Class
