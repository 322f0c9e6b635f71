''' <summary>
''' Shows the line-fix records of one source file in a list view and lets the user narrow, reload
''' and open them. The constructor stores the source file id and calls FillListViewDetail, which
''' runs a query joining CsLineFix, SourceFile and Target, builds one row per result, keeps
''' LineFixId in each row's Tag and tints rows whose subitems 7 and 8 differ. The menu filters
''' gather non-matching rows and pass them to RemoveListItems, so each filter narrows whatever is
''' still shown. Reloading reruns the query to restore every row, and double-clicking a row opens
''' frmCompilerErrorFix for its LineFixId.
''' </summary>
Public NotInheritable Class LineFixForm
#Region " Instance Variables "
    ''' <summary>
    ''' FillListViewDetail paints flagged rows with this color, and the changed-lines filter finds
    ''' those rows by comparing against it, so changing it changes both.
    ''' </summary>
    Private myBackgroundColor As Object = Color.LightGreen
    ''' <summary>
    ''' Set once by the constructor and concatenated into the query on every load, including reloads
    ''' from the menu.
    ''' </summary>
    Private mySourceFileId As Integer
#End Region

#Region " Constructors "
    Public Sub New(ByVal sourceFileId As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mySourceFileId = sourceFileId

        ' Must run after mySourceFileId is assigned, because the query text embeds it.
        Call FillListViewDetail()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub FillListViewDetail()
        ' Selected columns are indexed 0 to 13 in the order listed, which is what the dr.Item
        ' numbers below refer to. The Target row is matched on file name and on
        ' CsTargetLineNbrBefore. The CheckPoint join adds no columns, and distinct drops any
        ' duplicate rows it produces.
        Dim sqlStatement As String = "Select distinct clf.LineFixId, clf.sourcefileid, " & _
                                     "sf.FileName, clf.VbLineNbr, clf.VbLineText, " & _
                                     "clf.CsLineNbr,  " & _
                                     "t.LineNbr, clf.TargetLineNbr, t.LineText, " & _
                                     "clf.LineFixTypeCd, clf.CsTargetLineNbrBefore, " & _
                                     "clf.CsTargetLineNbrAfter, clf.LineFixNbrUsed, " & _
                                     "clf.LineFixNbrAvailable " & _
                                     "from CsLineFix clf " & _
                                     "join SourceFile sf on sf.sourceFileId = clf.sourceFileId " & _
                                     "join Target t on t.FileName = sf.FileName " & _
                                     "and t.LineNbr = clf.CsTargetLineNbrBefore " & _
                                     "Left Join CheckPoint cp on cp.TargetId = t.TargetId " & _
                                     "where clf.sourceFileId = " & mySourceFileId
        ' Index 0 to 10 gives eleven entries, one per list view column, refilled for each row.
        Dim colText(10) As String
        Dim textSplitArray() As String
        Dim li As ListViewItem

        lvErrors.SuspendLayout()
        lvErrors.Items.Clear()
        For Each dr As DataRow In ModDatabaseCommon.ExecSqlReturnDataRows(sqlStatement)
            colText(0) = dr.Item(1)
            colText(1) = dr.Item(2)
            colText(2) = dr.Item(3)
            'Get file name after last "\" only
            colText(3) = dr.Item(2)
            ' Column 4 gets CsTargetLineNbrAfter and column 5 gets CsTargetLineNbrBefore. The
            ' filters read column 4 as the line number.
            colText(4) = dr.Item(11)
            colText(5) = dr.Item(10)
            colText(6) = dr.Item(9)
            colText(7) = dr.Item(4)
            colText(8) = dr.Item(5)
            colText(9) = dr.Item(6)
            colText(10) = dr.Item(7)

            'Make sure we get only the file name - not the path
            textSplitArray = Split(colText(3), "\")
            ' Keeps the text after the last backslash, so "C:\src\Form1.vb" becomes "Form1.vb". A
            ' name without a backslash splits into one element and stays whole.
            colText(3) = textSplitArray(UBound(textSplitArray))

            li = New ListViewItem(colText)
            ' Holds the LineFixId that the double-click handler reads back.
            li.Tag = CInt(dr.Item(0))

            'Flag rows where the line nbr used for C# != C# vb line number
            If Trim(colText(7)) <> Trim(colText(8)) Then
                li.BackColor = myBackgroundColor
            End If

            lvErrors.Items.Add(li)
        Next

        lvErrors.ResumeLayout()

        ToolStripStatusLabel1.Text = String.Format("Found {0} distinct line fixes", lvErrors.Items.Count)
    End Sub

    Private Sub lvErrors_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvErrors.DoubleClick
        Try
            Dim parent As ListViewItem
            Dim lineFixId As Integer
            Dim frm As frmCompilerErrorFix

            parent = lvErrors.SelectedItem()
            If parent Is Nothing Then Return

            lineFixId = CInt(parent.Tag)
            ' A zero id opens nothing.
            If lineFixId = 0 Then Exit Sub

            ' Opens a new non-modal window on every double-click, so several can be open at once.
            frm = New frmCompilerErrorFix(lineFixId)
            frm.Show()

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try
    End Sub

#Region " Show Only Current File "
    ''' <summary>
    ''' Compares the path-free file name in subitem 3. Rows removed by earlier filters are not
    ''' considered.
    ''' </summary>
    Private Sub ShowOnlyCurrentFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyCurrentFileToolStripMenuItem.Click
        Try
            If lvErrors.SelectedItems.Count = 0 Then Exit Sub
            Dim parent As ListViewItem
            Dim fileName As String
            Dim nonMatchFiles As List(Of ListViewItem)

            parent = lvErrors.SelectedItem()
            If parent Is Nothing Then Exit Sub

            ErrorLogger.CursorWaiting()

            ToolStripStatusLabel1.Text = "Searching..."
            ' Lets the status label repaint before the loop runs.
            Application.DoEvents()

            'Grab the file name
            fileName = parent.SubItems(3).Text

            nonMatchFiles = New List(Of ListViewItem)

            'Save up a list of the files we're not interested in
            For Each lvi As ListViewItem In lvErrors.Items
                If lvi.SubItems(3).Text <> fileName Then
                    nonMatchFiles.Add(lvi)
                End If
            Next

            RemoveListItems(nonMatchFiles)
            ErrorLogger.CursorNormal()

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try
    End Sub
#End Region

#Region " Show Only Close Lines "
    Private Sub ShowOnlyLinesCloseToThisOneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyLinesCloseToThisOneToolStripMenuItem.Click
        Try
            If lvErrors.SelectedItems.Count = 0 Then Exit Sub
            Dim parent As ListViewItem
            Dim fileName As String
            Dim targetLineNbr As Integer

            parent = lvErrors.SelectedItem()
            If parent Is Nothing Then Exit Sub

            'Grab the file name
            fileName = parent.SubItems(3).Text
            ' CInt throws on empty or non-numeric text, and the Catch below logs it.
            targetLineNbr = CInt(parent.SubItems(4).Text)

            FilterToFileAndLine(fileName, targetLineNbr)

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only rows from the given file whose column 4 line number lies within 10 of
    ''' targetLineNbr. It is Public so other code can apply the same filter.
    ''' </summary>
    Public Sub FilterToFileAndLine(ByVal fileName As String, ByVal targetLineNbr As Integer)
        Try
            ErrorLogger.CursorWaiting()

            ToolStripStatusLabel1.Text = "Searching..."
            Application.DoEvents()

            Dim nonMatchFiles As List(Of ListViewItem)

            nonMatchFiles = New List(Of ListViewItem)

            For Each lvi As ListViewItem In lvErrors.Items
                'Save up a list of the files we're not interested in
                If lvi.SubItems(3).Text <> fileName Then
                    nonMatchFiles.Add(lvi)
                Else

                    'Save up a list of the files which are in a different line area
                    If Math.Abs(CInt(lvi.SubItems(4).Text) - targetLineNbr) > 10 Then
                        nonMatchFiles.Add(lvi)
                    End If
                End If
            Next

            RemoveListItems(nonMatchFiles)
            ErrorLogger.CursorNormal()

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try

    End Sub

#End Region

    Private Sub ShowOnlyChangedLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem.Click
        Try
            If lvErrors.SelectedItems.Count = 0 Then Exit Sub
            Dim parent As ListViewItem
            Dim fileName As String
            Dim targetLineNbr As Integer
            Dim nonMatchFiles As List(Of ListViewItem)

            parent = lvErrors.SelectedItem()
            If parent Is Nothing Then Exit Sub

            ErrorLogger.CursorWaiting()

            ToolStripStatusLabel1.Text = "Searching..."
            Application.DoEvents()

            fileName = parent.SubItems(3).Text
            targetLineNbr = CInt(parent.SubItems(4).Text)

            nonMatchFiles = New List(Of ListViewItem)

            For Each lvi As ListViewItem In lvErrors.Items
                ' Keeps only the rows FillListViewDetail tinted, because their subitems 7 and 8
                ' differed.
                If lvi.BackColor <> myBackgroundColor Then
                    nonMatchFiles.Add(lvi)
                End If
            Next

            RemoveListItems(nonMatchFiles)
            ErrorLogger.CursorNormal()

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try
    End Sub

    Private Sub mnuLoadAllLineFixes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadAllLineFixes.Click
        ' Reruns the query, so rows removed by any filter come back.
        Call FillListViewDetail()
    End Sub

    Private Sub RemoveListItems(ByVal itemsToRemove As List(Of ListViewItem))
        'This method is used to remove the specified list items from the listview

        'Turn off display so the item removal is much faster
        lvErrors.SuspendLayout()

        'Remove all the items
        For Each lvi As ListViewItem In itemsToRemove
            lvErrors.Items.Remove(lvi)
        Next

        lvErrors.ResumeLayout()
        lvErrors.Refresh()

        ' With 50 rows shown and 45 removed, the label reads "Removed 45 items - Displaying 5".
        ToolStripStatusLabel1.Text = String.Format("Removed {0} items - Displaying {1}", itemsToRemove.Count, lvErrors.Items.Count)

    End Sub

#End Region


End Class
