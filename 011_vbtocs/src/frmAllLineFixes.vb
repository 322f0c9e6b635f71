''' <summary>
''' Lists the compiler error fixes of one project from the compilererror table and lets the user
''' narrow them by pass, error number and file name, each shown in its own list with row counts.
''' Selecting in any category list recounts the other two lists and reloads the fix list, all
''' through the filter that WhereClause builds from the current selections. The loadingCategory flag
''' silences the SelectedIndexChanged handlers while lists are refilled or reset in code, so one
''' change does not set off a cascade of reloads. The fix list can also be capped in length, limited
''' to changed lines, or reloaded around one line, and a double-click opens a single fix by its Id.
''' </summary>
Public Class frmAllLineFixes
    'this form allows you to see all line fixes and narrow down the results 
    'when you select a particular pass,file or error code
    Dim CHANGE_COLOR = Color.LightGreen
    ''' <summary>
    ''' Set once in the constructor and put into every query, so each category count and fix list
    ''' covers only this project.
    ''' </summary>
    Dim projectId As Integer
    ''' <summary>
    ''' While True the three category SelectedIndexChanged handlers exit at once; set around every
    ''' programmatic refill or reselection.
    ''' </summary>
    Dim loadingCategory As Boolean = False
    ''' <summary>
    ''' Mirrors chkShowChanged and is read by LoadLineFixes to drop rows whose C# line was not
    ''' changed.
    ''' </summary>
    Dim showChangedLinesOnly As Boolean = False
    Public Sub New(ByVal projectId As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.projectId = projectId
        ' Must come before LoadAllLineFixes, which selects Items(0) of each category list and so
        ' needs the "All" rows to exist.
        LoadCategories()
        lvErrorNbr.EnableColumnSorting()
        lvFileName.EnableColumnSorting()
        lvPassNbr.EnableColumnSorting()
        lvErrors.EnableColumnSorting()
        LoadAllLineFixes()
    End Sub
    Sub LoadCategories()
        LoadCategory("PassNbr", lvPassNbr)
        LoadCategory("ErrorNumber", lvErrorNbr)
        LoadCategory("FileName", lvFileName)
    End Sub
    Sub Status(ByVal msg As String)
        ToolStripStatusLabel1.Text = msg
    End Sub
    Sub LoadCategory(ByVal columnName As String, ByVal lv As ListView, Optional ByVal whereClause As String = "")
        'load a particular category
        loadingCategory = True
        Dim s As String
        ' whereClause is appended right after the projectId test, so it must be empty or start
        ' with "and", as WhereClause output does; for "PassNbr" this gives one row per pass with
        ' its Count(*) in Cnt, sorted by pass.
        s = "select " & columnName & ", Count(*) as Cnt from compilererror where projectId = " & projectId & " " & whereClause & " group by " & columnName & " order by " & columnName
        Dim rows As DataRowCollection = ExecSqlReturnDataRows(s)
        ' The selected text is saved before Clear so the same value can be selected again after
        ' the refill if it still appears.
        Dim selectedText As String = ""
        If lv.SelectedItems.Count > 0 Then
            selectedText = lv.SelectedItems(0).Text
        End If
        lv.Items.Clear()
        Dim count As Integer = 0
        ' The "All" row shows the sum of the group counts, so it reads 0 when no rows match the
        ' filter.
        For Each dr As DataRow In rows
            Dim c As Integer = dr.Item(1)
            count += c
        Next
        ' "All" is always item 0 and tinted yellow; WhereClause treats a selection of "All" the
        ' same as no selection.
        Dim lvi As New ListViewItem("All")
        lvi.SubItems.Add(count.ToString)
        lvi.BackColor = Color.LightYellow
        lv.Items.Add(lvi)
        If selectedText = "All" Then
            lvi.Selected = True
            lvi.EnsureVisible()
        End If
        For Each dr As DataRow In rows
            Dim errorNbr As String = dr.Item(0)
            Dim errCount As Integer = dr.Item(1)
            lvi = New ListViewItem(errorNbr)
            lvi.SubItems.Add(errCount.ToString)
            lv.Items.Add(lvi)
            If selectedText = lvi.Text Then
                lvi.Selected = True
                lvi.EnsureVisible()
            End If
        Next
        ' Setting Selected above would otherwise raise SelectedIndexChanged and start another
        ' reload while this one is still running.
        loadingCategory = False
    End Sub
    Private Sub LoadLineFixes(Optional ByVal customWhereClause As String = "")
        'Loads the line fixes that match the where condition
        MouseBusy()
        Dim sql As String
        Dim whereClause As String = customWhereClause
        ' With no custom clause the filter comes from the three category selections; a custom
        ' clause replaces that filter completely, so category selections are ignored.
        If whereClause = "" Then
            whereClause = Me.WhereClause()
        End If
        sql = "SELECT ce2.Id, ce2.PassNbr, ce2.ErrorNumber, ce2.ErrorText, ce2.BeforeLineText, ce2.AfterLineText, ce2.NbrUsedLines, ce2.NbrAvailableLines" & _
            ", ce2.FileName, ce2.LineNbr, ce2.vblinetext, ce2.vblinenbr" & _
            " FROM compilererror AS ce2 WHERE projectId = " & projectId & " " & whereClause & " ORDER BY ce2.passnbr, ce2.filename, ce2.linenbr, ce2.ErrorNumber"
        ' Eleven slots, indexes 0 to 10, one per list column; their order differs from the SELECT
        ' order, hence the item-by-item mapping below.
        Dim subItems(10) As String
        lvErrors.SuspendLayout()
        lvErrors.Items.Clear()
        Dim count As Integer = 0
        Dim limitLines = Integer.MaxValue
        ' A non-numeric line count leaves the list unlimited rather than failing.
        If chkLimitLines.Checked AndAlso IsNumeric(txtLines.Text) Then
            limitLines = CInt(txtLines.Text)
        End If
        For Each dr As DataRow In ExecSqlReturnDataRows(sql)
            Dim csName() As String
            Dim changedLine As Boolean = False
            subItems(0) = dr.Item(1) 'pass nbr
            subItems(1) = dr.Item(2) 'error nbr
            subItems(2) = dr.Item(3) 'error text
            subItems(3) = dr.Item(8) 'filename

            subItems(4) = dr.Item(11) 'vb linenbr
            subItems(5) = dr.Item(10) 'vb line text
            subItems(6) = dr.Item(9) 'cs linenbr
            subItems(7) = dr.Item(4) 'cs line before
            subItems(8) = dr.Item(5) 'cs line after
            subItems(9) = dr.Item(6) 'nbr used
            subItems(10) = dr.Item(7) 'nbr available

            'show only the file name: not the full path
            csName = Split(subItems(3), "\")
            subItems(3) = csName(UBound(csName))
            Dim lvi As New ListViewItem(subItems)
            ' The row Id is kept in Tag so the double-click handler can open this fix.
            lvi.Tag = CInt(dr.Item(0))
            ' A line counts as changed when the before and after C# text differ once leading and
            ' trailing spaces are trimmed.
            If Trim(subItems(7)) <> Trim(subItems(8)) Then
                lvi.BackColor = CType(CHANGE_COLOR, Color)
                changedLine = True
            End If
            ' count grows only for rows actually added, so the line limit caps displayed rows, not
            ' rows read.
            If Not (showChangedLinesOnly And Not changedLine) Then
                lvErrors.Items.Add(lvi)
                count += 1
            End If

            ' The check follows the add, so the limit is reached exactly at limitLines shown rows.
            If count >= limitLines Then Exit For
        Next
        lvErrors.ResumeLayout()
        ' Reports the number of rows shown, after the changed-only filter and the limit.
        ToolStripStatusLabel1.Text = String.Format("{0} error fixes loaded", lvErrors.Items.Count)
        MouseNormal()
    End Sub

    Private Sub LoadAllLineFixes()
        ' Resets all three lists to "All" with the handlers silenced, then does a single
        ' unfiltered load instead of one load per list.
        loadingCategory = True
        lvPassNbr.SelectedItems.Clear()
        lvPassNbr.Items(0).Selected = True
        lvFileName.SelectedItems.Clear()
        lvFileName.Items(0).Selected = True
        lvErrorNbr.SelectedItems.Clear()
        lvErrorNbr.Items(0).Selected = True
        loadingCategory = False
        LoadLineFixes()
    End Sub
    Private Sub lvErrors_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvErrors.DoubleClick
        'show current error fix in frmCompilerErrorFix
        Try
            Dim lvi As ListViewItem = lvErrors.SelectedItem
            If lvi Is Nothing Then Exit Sub
            ' Tag holds the Id set in LoadLineFixes; an Id of 0 is ignored.
            Dim id As Integer = lvi.Tag
            If id = 0 Then Exit Sub
            Dim f As New frmCompilerErrorFix(id)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub ShowOnlyCurrentFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If lvErrors.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            Dim li As ListViewItem = lvErrors.SelectedItem
            If li Is Nothing Then Exit Sub
            MouseBusy()
            ToolStripStatusLabel1.Text = "Deleting..."
            Application.DoEvents()
            Dim fileName As String = li.SubItems(3).Text
            Dim itemsToBeDeleted As New List(Of ListViewItem)
            For Each li In lvErrors.Items
                If li.SubItems(3).Text <> fileName Then
                    'add this one to list of items to be deleted
                    itemsToBeDeleted.Add(li)
                End If
            Next
            DeleteListViewItems(itemsToBeDeleted)
            MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub ShowOnlyLinesCloseToThisOneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyLinesCloseToThisOneToolStripMenuItem.Click
        Try
            If lvErrors.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            Dim fileName As String
            Dim li As ListViewItem = lvErrors.SelectedItem
            If li Is Nothing Then Exit Sub
            fileName = li.SubItems(3).Text
            Dim lineNbr As Integer
            ' Column 6 holds the C# line number; non-numeric text makes CInt throw, which the
            ' handler below reports.
            lineNbr = CInt(li.SubItems(6).Text)
            OnlyShowLinesCloseTo(fileName, lineNbr)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub OnlyShowLinesCloseTo(ByVal fileName As String, ByVal csLineNbr As Integer)
        Try
            Dim whereClause As String
            whereClause = "and filename like '%\" & Replace(fileName, "'", "''") & "' and linenbr between " & _
                csLineNbr - 10 & " and " & csLineNbr + 10 & " "
            ' Passing a custom clause makes LoadLineFixes skip the category filter, so only this
            ' project, file and line window apply.
            LoadLineFixes(whereClause)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If lvErrors.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            Dim li As ListViewItem = lvErrors.SelectedItem
            If li Is Nothing Then Exit Sub
            MouseBusy()
            ToolStripStatusLabel1.Text = "Deleting..."
            Application.DoEvents()
            Dim fileName As String = li.SubItems(3).Text
            Dim lineNbr As Integer = CInt(li.SubItems(4).Text)
            Dim itemsToBeDeleted As New List(Of ListViewItem)
            For Each li In lvErrors.Items
                If li.BackColor <> CType(CHANGE_COLOR, Color) Then
                    'add this one to list of items to be deleted
                    itemsToBeDeleted.Add(li)
                End If
            Next
            DeleteListViewItems(itemsToBeDeleted)
            MouseNormal()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Removes rows from the list view only; the table rows are untouched and come back on the next
    ''' load.
    ''' </summary>
    Private Sub DeleteListViewItems(ByVal items As List(Of ListViewItem))
        lvErrors.SuspendLayout()
        For Each li In items
            lvErrors.Items.Remove(li)
        Next
        lvErrors.ResumeLayout()
        lvErrors.Refresh()
        ToolStripStatusLabel1.Text = String.Format("{0} error fixes deleted, {1} remaining", items.Count, lvErrors.Items.Count)
    End Sub
    Private Sub btnLoadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadAll.Click
        LoadAllLineFixes()
    End Sub
    Private Sub lvPassNbr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPassNbr.SelectedIndexChanged
        ' Only the other two lists are recounted, each narrowed by all current selections, so this
        ' list keeps its full choice of values.
        If loadingCategory Then Exit Sub
        LoadCategory("ErrorNumber", lvErrorNbr, WhereClause())
        LoadCategory("FileName", lvFileName, WhereClause())
        LoadLineFixes()
    End Sub

    Private Sub lvErrorNbr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvErrorNbr.SelectedIndexChanged
        If loadingCategory Then Exit Sub
        LoadCategory("PassNbr", lvPassNbr, WhereClause())
        LoadCategory("FileName", lvFileName, WhereClause())
        LoadLineFixes()
    End Sub

    Private Sub lvFileName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFileName.SelectedIndexChanged
        If loadingCategory Then Exit Sub
        LoadCategory("PassNbr", lvPassNbr, WhereClause())
        LoadCategory("ErrorNumber", lvErrorNbr, WhereClause())
        LoadLineFixes()
    End Sub
    ''' <summary>
    ''' Returns "" when nothing is selected; WhereClause treats that the same as "All".
    ''' </summary>
    Private Function SelectedPassNbr() As String
        'the selected pass nbr
        If lvPassNbr.SelectedItems.Count = 0 Then
            Return ""
        End If
        Dim lvi As ListViewItem = lvPassNbr.SelectedItems(0)
        If lvi Is Nothing Then Return ""
        Return lvi.Text
    End Function
    ''' <summary>
    ''' Same pattern as SelectedPassNbr, for the error number list.
    ''' </summary>
    Private Function SelectedErrorCode() As String
        'the selected error code
        If lvErrorNbr.SelectedItems.Count = 0 Then
            Return ""
        End If
        Dim lvi As ListViewItem = lvErrorNbr.SelectedItems(0)
        If lvi Is Nothing Then Return ""
        Return lvi.Text
    End Function
    ''' <summary>
    ''' Same pattern, for the file name list; the text is the full stored file name as grouped in
    ''' LoadCategory.
    ''' </summary>
    Private Function SelectedFileName() As String
        'the selected file name
        If lvFileName.SelectedItems.Count = 0 Then
            Return ""
        End If
        Dim lvi As ListViewItem = lvFileName.SelectedItems(0)
        If lvi Is Nothing Then Return ""
        Return lvi.Text
    End Function
    Private Function WhereClause() As String
        'return the conditions to select a portion of the data based on 
        'pass nbr, error code, file name
        Dim wc As String = ""

        Dim passNbr As String
        passNbr = SelectedPassNbr()
        ' The pass number is inserted without quotes, while the error number is quoted below with
        ' embedded quotes doubled.
        If passNbr <> "All" And passNbr <> "" Then
            wc &= " passNbr=" & passNbr
        End If
        Dim errorNbr As String
        errorNbr = SelectedErrorCode()
        If errorNbr <> "All" And errorNbr <> "" Then
            ' " and" is added only between conditions, so a lone condition gets no joiner.
            If wc <> "" Then
                wc &= " and"
            End If
            wc &= " ErrorNumber='" & Replace(errorNbr, "'", "''") & "'"
        End If

        Dim fileName As String
        fileName = SelectedFileName()
        If fileName <> "All" And fileName <> "" Then
            If wc <> "" Then
                wc &= " and"
            End If
            wc &= " fileName=" & SqlString(fileName)
        End If
        ' The leading " and " lets the result follow the projectId test directly; with pass 2
        ' selected alone the result is " and  passNbr=2", and with nothing selected it is "".
        If wc <> "" Then
            wc = " and " & wc
        End If
        Return wc
    End Function

    Private Sub chkLimitLines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLimitLines.CheckedChanged
        ' The count box can only be edited while limiting is on, and the list reloads at once with
        ' or without the cap.
        If chkLimitLines.Checked Then
            txtLines.Enabled = True
        Else
            txtLines.Enabled = False
        End If
        LoadLineFixes()
    End Sub

    Private Sub chkShowChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowChanged.CheckedChanged
        ' Reloads from the database because rows dropped earlier by the filter are no longer in
        ' the list view.
        If chkShowChanged.Checked Then
            showChangedLinesOnly = True
        Else
            showChangedLinesOnly = False
        End If
        LoadLineFixes()
    End Sub

End Class
