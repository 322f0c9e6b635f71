''' <summary>
''' Lists problem types in lvProblems and lets the user browse, edit or delete the selected one.
''' Load fills the list from dbo.osaProblemType and stores each row's key in the item's Tag. Every
''' action reads that Tag from the selected item, returns when nothing is selected, and sends
''' exceptions to HandleException.
''' </summary>
Public Class frmEditProblemTypes

    Private Sub frmEditProblemTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call pLoadProblemsById()
            ' The count is read after loading, so it matches the rows returned.
            Me.ToolStripStatusLabel1.Text = String.Format("Items: {0}", Me.lvProblems.Items.Count)
        Catch ex As Exception
            Call HandleException(ex)
        End Try
    End Sub

    Private Sub pLoadProblemsById()

        Dim sSql As String

        sSql = "Select * from  dbo.osaProblemType   order by problemType desc"

        Me.lvProblems.Items.Clear()

        ' Columns are read by position because of Select *: the fourth is the item text, the
        ' second, third and fifth are sub-items, and the first goes to Tag.
        For Each dr As DataRow In ModOleDb.ExecSqlReturnDataTable(sSql).Rows
            Dim lvItem As New ListViewItem(dr(3).ToString())
            lvItem.SubItems.Add(dr(1))
            lvItem.SubItems.Add(dr(2))
            lvItem.SubItems.Add(dr(4))
            lvItem.Tag = dr(0)
            Me.lvProblems.Items.Add(lvItem)
        Next
        Me.lvProblems.SetColors()
        Me.lvProblems.EnableColumnSorting()
    End Sub
   
    Private Sub BrowseProblems()

        Try

            Dim lvSelected As ListViewItem = Me.lvProblems.SelectedItem

            If lvSelected Is Nothing Then
                Exit Sub
            End If

            ' Tag is converted implicitly to Integer, and a value that cannot convert throws into
            ' the Catch.
            Dim nProblemKey As Integer = lvSelected.Tag

            Dim frm As New frmProblemsForType
            frm.ProblemTypeId = nProblemKey
            frm.Show()

        Catch ex As Exception
            Call HandleException(ex)
        End Try

    End Sub


    Private Sub lvProblems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProblems.DoubleClick
        Call BrowseProblems()
    End Sub

    Private Sub EditProblemtypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditProblemTypeToolStripMenuItem.Click
        Try
            Dim lv As ListViewItem = Me.lvProblems.SelectedItem
            If lv Is Nothing Then
                Exit Sub
            End If
            Dim ProblemTypeId As Integer = lv.Tag

            Dim dlg As New frmEditProblemType
            dlg.ProblemTypeId = ProblemTypeId
            ' The dialog is modal, and the list is not reloaded here after it closes.
            dlg.ShowDialog()
        Catch ex As Exception
            Call HandleException(ex)
        End Try
    End Sub

    Private Sub BrowseProblemsForTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseProblemsForTypeToolStripMenuItem.Click
        BrowseProblems()
    End Sub

    Private Sub DeleteProblemTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteProblemTypeToolStripMenuItem.Click
        DeleteProblemType()
    End Sub

    Private Sub DeleteProblemType()
        Try
            ' Confirmation comes before the selection check, so answering Yes with nothing
            ' selected simply returns.
            If MsgBox("Are you certain?", MsgBoxStyle.YesNo, "111!!!") = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim lvSelected As ListViewItem = Me.lvProblems.SelectedItem

            If lvSelected Is Nothing Then
                Exit Sub
            End If

            Dim nProblemKey As Integer = lvSelected.Tag

            Dim sSql As String = "delete from  dbo.osaProblemType  where ProblemTypeId=" & nProblemKey
            ModOleDb.ExecSql(sSql)
            ' The item is removed only if ExecSql did not throw, so a failed delete leaves the
            ' list unchanged.
            Me.lvProblems.Items.Remove(lvSelected)
        Catch ex As Exception
            Call HandleException(ex)
        End Try
    End Sub
End Class
