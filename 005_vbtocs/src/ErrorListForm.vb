''' <summary>
''' Shows, in a list view, the syntax errors stored for one inventory syntax error id. The
''' constructor keeps the id and a caption, and the Load handler puts both into the window title
''' before it queries the syntax_errors table. Each record adds one row with five text columns, and
''' its syntax_error_id goes in the item's Tag.
''' </summary>
Public Class ErrorListForm
    Private mInventorySyntaxErrorId As Integer
    Private mCaption As String

    Public Sub New(ByVal inventorySyntaxErrorId As Integer, ByVal caption As String)
        InitializeComponent()
        mInventorySyntaxErrorId = inventorySyntaxErrorId
        mCaption = caption
    End Sub

    Private Sub ErrorListForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Import Multi Syntax Errors - " & mInventorySyntaxErrorId & " - " & mCaption

        LoadSyntaxErrors()

    End Sub

    Private Sub LoadSyntaxErrors()
        Try
            Dim sql As String = "" _
            & "select error_text, line_nbr, line_text, syntax_errors_text, error_code, syntax_error_id " _
            & "from syntax_errors " _
            & "where inventory_syntax_error_id = " & mInventorySyntaxErrorId
            ' The list is cleared first so that a second load replaces the rows instead of adding
            ' to them.
            lvErrors.Items.Clear()
            Dim ctr As Integer = 0
            For Each row As DataRow In vbtocs.ModDatabaseCommon.ExecSqlReturnDataRows(sql)
                ' CStr raises an exception on a DBNull column, which the Catch below passes to
                ' HandleException, and the rows added up to that point stay in the list.
                Dim item As New ListViewItem(CStr(row.Item(0)))
                item.SubItems.Add(CStr(row.Item(1)))
                item.SubItems.Add(CStr(row.Item(2)))
                item.SubItems.Add(CStr(row.Item(3)))
                item.SubItems.Add(CStr(row.Item(4)))
                ' The record id goes in the Tag, not in a column, so later code can find the row
                ' without showing it.
                item.Tag = CInt(row.Item(5))
                lvErrors.Items.Add(item)
                ctr = ctr + 1
            Next
            lvErrors.SetColors()
            lvErrors.EnableColumnSorting()
            SetStatus(lvErrors.Items.Count & " Rows Loaded")
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SetStatus(ByVal text As String)
        lblStatus.Text = text
        ' DoEvents lets the label repaint at once.
        Application.DoEvents()
    End Sub

End Class
