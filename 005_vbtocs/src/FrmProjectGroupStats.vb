''' <summary>
''' Shows per-project statistics for one project group in a list view, with a highlighted subtotal
''' row after each group. The caller sets ProjectGroupId and ProjectGroupDescription before showing
''' the form. On load, the description is appended to the caption and DoLoad runs the resource query
''' with the group id substituted in. DoLoad then streams the rows into the list while keeping
''' running totals.
''' </summary>
Public Class frmProjectGroupStats
    ''' <summary>
    ''' Must be assigned before the form loads, because DoLoad writes it into the query text.
    ''' </summary>
    Public ProjectGroupId As Integer
    Public ProjectGroupDescription As String

    ''' <summary>
    ''' The placeholder in this text is overwritten in place by DoLoad, so the substitution only
    ''' takes effect on the first call for a form instance.
    ''' </summary>
    Private sSqlStats As String = My.Resources.SQL.SqlGroupStats

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub frmProjectGroupStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= Me.ProjectGroupDescription
        DoLoad()
    End Sub

    Private Sub DoLoad()
        sSqlStats = Replace(sSqlStats, "DSC_PRJ_GROUP", Me.ProjectGroupId)
        Dim dt As DataTable = ModOleDb.ExecSqlReturnDataTable(sSqlStats)
        Dim sText As String = String.Empty
        Dim iFunctions As Integer
        Dim iProcedureWR As Integer = 0
        Dim iProcedureRiep As Integer = 0
        Dim iFunctionsRiep As Integer = 0
        Dim iVarDecl As Integer = 0
        Dim iVarAss As Integer = 0
        Dim i As ListViewItem
        ' Subtotals break whenever column 0 changes, so rows must arrive grouped by it. For groups
        ' A, A, B the list shows A, A, Totale A, a blank row, B, then Totale B.
        For Each dr As DataRow In dt.Rows
            Dim sGroupDescr, sDescr As String
            Dim iIdPrj, iDecl, iAss As Integer
            sGroupDescr = CStr(dr.Item(0))
            sDescr = CStr(dr.Item(1))
            iIdPrj = CInt(dr.Item(6))
            iFunctions = CInt(dr.Item(3))
            iDecl = CInt(dr.Item(4))
            iAss = CInt(dr.Item(5))
            If sGroupDescr <> sText Then
                ' Skips the break on the first row, when no group has been shown yet.
                If Me.StatsListView.Items.Count > 0 Then
                    Dim i1 As New ListViewItem("Totale " & sText)
                    i1.SubItems.Add(String.Empty)
                    i1.SubItems.Add(iFunctionsRiep.ToString("0"))
                    i1.SubItems.Add(iProcedureRiep.ToString("0"))
                    i1.SubItems.Add(iVarDecl.ToString("0"))
                    i1.SubItems.Add(iVarAss.ToString("0"))
                    i1.BackColor = Color.LightYellow
                    Me.StatsListView.Items.Add(i1)
                    Dim i2 As New ListViewItem(String.Empty)
                    Me.StatsListView.Items.Add(i2)
                    iFunctionsRiep = 0
                    iProcedureRiep = 0
                    iVarDecl = 0
                    iProcedureWR = 0
                    iVarAss = 0
                End If
            End If
            sText = sGroupDescr
            ' The third subtotal column sums column 6 values, matching the third detail column
            ' that displays iIdPrj.
            iFunctionsRiep += iIdPrj
            iProcedureRiep += iFunctions
            iVarDecl += iDecl
            iVarAss += iAss
            Dim Desc As String = sGroupDescr
            i = New ListViewItem(Desc)
            i.SubItems.Add(sDescr)
            i.SubItems.Add(iIdPrj.ToString("0"))
            i.SubItems.Add(iFunctions.ToString("0"))
            i.SubItems.Add(iDecl.ToString("0"))
            i.SubItems.Add(iAss.ToString("0"))
            Me.StatsListView.Items.Add(i)
        Next
        ' Closes the last group. This is added even when the query returns no rows, giving a
        ' single all-zero total row.
        Dim i0 As New ListViewItem("Totale " & sText)
        i0.SubItems.Add(String.Empty)
        i0.SubItems.Add(iFunctionsRiep.ToString("0"))
        i0.SubItems.Add(iProcedureRiep.ToString("0"))
        i0.SubItems.Add(iVarDecl.ToString("0"))
        i0.SubItems.Add(iVarAss.ToString("0"))
        i0.BackColor = Color.LightYellow
        Me.StatsListView.Items.Add(i0)
    End Sub

End Class
