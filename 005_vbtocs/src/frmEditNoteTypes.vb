''' <summary>
''' Shows every note type in a list and opens related windows for the selected one. On load,
''' Populate runs one query against notestypes, ordered by label_order and then by name, and builds
''' a list item per row with the id stored in its Tag. The status bar then shows the item count.
''' Double-clicking an item and the browse menu item both go through BrowseNotes, and the edit menu
''' item opens an editor. Each of these reads the selected item's Tag as the note type id.
''' </summary>
Public Class frmEditNoteTypes

    Private Sub frmEditNoteTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Populate()
            ToolStripStatusLabel1.Text = String.Format("{0} note types", lvNotes.Items.Count)
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub Populate()
        Dim sql As String

        sql = "SELECT id, notestypename, notestypedesc, notestypetemplatelayout, notestypetemplateplctext, " & _
            "notestypedefaulttitle, notestypebktype, notestypebkname, notestypediscipline, notestypebkauthplc FROM notestypes ORDER BY label_order, notestypename"

        lvNotes.Items.Clear()
        ' The sub-items are added in this order: name, description, default title,
        ' notestypebktype, then placeholder text (column 4). Listview columns depend on this
        ' order.
        For Each row As DataRow In ModOleDb.ExecSqlReturnDataTable(sql).Rows
            Dim lvw As New ListViewItem(CStr(row(0)))
            lvw.SubItems.Add(row(1))
            lvw.SubItems.Add(row(2))
            ' DBNull is replaced in the row itself before it is added, so the sub-item shows
            ' blank.
            If IsDBNull(row(5)) Then
                row(5) = String.Empty
            End If
            lvw.SubItems.Add(row(5))
            If IsDBNull(row(6)) Then
                row(6) = String.Empty
            End If
            lvw.SubItems.Add(row(6))
            lvw.SubItems.Add(row(4))
            ' BrowseNotes and the edit handler convert this Tag back to an Integer id.
            lvw.Tag = row(0)
            lvNotes.Items.Add(lvw)
        Next

        lvNotes.SetColors()
        lvNotes.EnableColumnSorting()

    End Sub

    Private Sub BrowseNotes()
        Dim slc As ListViewItem
        Dim ntId As Integer
        Dim dlg As frmNotesForType
        Try
            slc = lvNotes.SelectedItem()
            ' With no selection the method returns and does nothing.
            If slc Is Nothing Then
                Exit Sub
            End If
            ntId = slc.Tag
            dlg = New frmNotesForType
            dlg.NoteTypeId = ntId
            ' Show is non-modal, so several browse windows can be open at once.
            dlg.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub
    Private Sub lvNotes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.DoubleClick
        BrowseNotes()
    End Sub

    Private Sub EditNoteTypeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditNoteTypeToolStripMenuItem.Click
        Try
            Dim slc As ListViewItem
            Dim ntId As Integer
            Dim frm As frmEditNoteType
            slc = lvNotes.SelectedItem()
            If slc Is Nothing Then
                Exit Sub
            End If
            ntId = slc.Tag
            frm = New frmEditNoteType
            frm.NoteTypeId = ntId
            ' ShowDialog blocks this form until the editor closes.
            frm.ShowDialog()
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub BrowseNotesForTypeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseNotesForTypeToolStripMenuItem.Click
        BrowseNotes()
    End Sub
End Class
