''' <summary>
''' Browses query results as a category list and a detail list, with chart panels above them. The
''' data comes from SQL text that is run through the ExecSqlReturnDataTable delegate, which the host
''' supplies. Properties hold the SQL for each panel, plus axis names and titles. ParameterNames and
''' ParameterValues hold placeholder pairs that BuildAndExecuteSql substitutes into that text before
''' running it. UpdateGraphs lays out panels for the current View, then LoadCategories fills
''' lvCategory from BigSpName; choosing a category runs BigDetailSpName or BigAllSpName to fill
''' lvDetails. Result rows carry an integer id in column 0 and an image index in column 1, and the
''' ids reach the host through the Detail events.
''' </summary>
Public Class UcResultsBrowser

    ''' <summary>
    ''' Parallel to m_ParameterValues: the name at index i is replaced by the value at index i, in
    ''' list order.
    ''' </summary>
    Private m_ParameterNames As ArrayList
    Private m_ParameterValues As ArrayList
    Private m_BigXAxisName As String
    Private m_BigYAxisName As String
    Private m_BigTitle As String
    Private m_BigSpName As String
    Private m_BigDetailSpName As String
    Private m_BigAllSpName As String
    Private m_Small1XAxisName As String
    Private m_Small1YAxisName As String
    Private m_Small1Title As String
    Private m_Small1SpName As String
    Private m_Small1DetailSpName As String
    Private m_Small1AllSpName As String
    Private m_Small2XAxisName As String
    Private m_Small2YAxisName As String
    Private m_Small2Title As String
    Private m_Small2SpName As String
    Private m_Small2DetailSpName As String
    Private m_Small2AllSpName As String
    Private m_PanelHighlightColor As Color = Color.GhostWhite
    Private m_ImageList As ImageList
    ''' <summary>
    ''' Image shown on the synthetic All row that LoadCategories puts at the top of lvCategory.
    ''' </summary>
    Private m_AllImageIndex As Integer
    Private m_DetailContextMenu As ContextMenu
    ''' <summary>
    ''' Graphs by default; ConfigureForView reads this to choose between the chart layout and a
    ''' details-only list.
    ''' </summary>
    Private m_ResultsView As View = View.Graphs
    ''' <summary>
    ''' Host-supplied label that ConfigureForView places above lvDetails, and only in List view; the
    ''' control never creates one itself.
    ''' </summary>
    Private m_ListViewTitleLabel As Label
    ''' <summary>
    ''' Only read in Graphs view, where False hides lvCategory by giving it zero width.
    ''' </summary>
    Private m_ShowCategories As Boolean = True

    ''' <summary>
    ''' Each Detail event passes the Tag of a lvDetails row, which is the integer from column 0 of
    ''' its result row.
    ''' </summary>
    Public Event DetailDoubleClicked(ByVal id As Integer)
    Public Event DetailSelected(ByVal id As Integer)
    Public Event DetailsLoaded(ByVal lv As ListView)
    ''' <summary>
    ''' Must be assigned before UpdateGraphs or a category selection; invoking it while Nothing
    ''' throws, which BuildAndExecuteSql catches and reports in a message box.
    ''' </summary>
    Public ExecSqlReturnDataTable As ExecSqlDelegate

    Public Delegate Function ExecSqlDelegate(ByVal sql As String) As DataTable

    Public Property ShowCategories() As Boolean
        Get
            Return m_ShowCategories
        End Get
        Set(ByVal Value As Boolean)
            m_ShowCategories = Value
            ' Like the other setters, this only repaints; layout and data are rebuilt when
            ' UpdateGraphs runs ConfigureForView and LoadCategories.
            Invalidate()
        End Set
    End Property

    Public Property ListViewTitleLabel() As Label
        Get
            Return m_ListViewTitleLabel
        End Get
        Set(ByVal Value As Label)
            ' The previous label is hidden before it is replaced; the new one is shown only when
            ' ConfigureForView runs in List view.
            If m_ListViewTitleLabel IsNot Nothing Then
                m_ListViewTitleLabel.Visible = False
            End If
            m_ListViewTitleLabel = Value
        End Set
    End Property

    Public Property ResultsView() As View
        Get
            Return m_ResultsView
        End Get
        Set(ByVal Value As View)
            m_ResultsView = Value
            Invalidate()
        End Set
    End Property

    Public Property DetailContextMenu() As ContextMenu
        Get
            Return m_DetailContextMenu
        End Get
        Set(ByVal value As ContextMenu)
            m_DetailContextMenu = value
            ' The menu is attached to lvDetails only, not to lvCategory.
            lvDetails.ContextMenu = value
            Invalidate()
        End Set
    End Property

    Public Property AllImageIndex() As Integer
        Get
            Return m_AllImageIndex
        End Get
        Set(ByVal value As Integer)
            m_AllImageIndex = value
            Invalidate()
        End Set
    End Property

    Public Property BigAllSpName() As String
        Get
            Return m_BigAllSpName
        End Get
        Set(ByVal Value As String)
            m_BigAllSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1AllSpName() As String
        Get
            Return m_Small1AllSpName
        End Get
        Set(ByVal Value As String)
            m_Small1AllSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2AllSpName() As String
        Get
            Return m_Small2AllSpName
        End Get
        Set(ByVal Value As String)
            m_Small2AllSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1DetailSpName() As String
        Get
            Return m_Small1DetailSpName
        End Get
        Set(ByVal Value As String)
            m_Small1DetailSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2DetailSpName() As String
        Get
            Return m_Small2DetailSpName
        End Get
        Set(ByVal Value As String)
            m_Small2DetailSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property ImageList() As ImageList
        Get
            Return m_ImageList
        End Get
        Set(ByVal value As ImageList)
            m_ImageList = value
            ' One image list serves both listviews, so the image indexes in category and detail
            ' results point into the same images.
            lvDetails.SmallImageList = value
            lvCategory.SmallImageList = value
            Invalidate()
        End Set
    End Property

    Public Property BigDetailSpName() As String
        Get
            Return m_BigDetailSpName
        End Get
        Set(ByVal Value As String)
            m_BigDetailSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property PanelHighlightColor() As Color
        Get
            Return m_PanelHighlightColor
        End Get
        Set(ByVal value As Color)
            m_PanelHighlightColor = value
            Invalidate()
        End Set
    End Property

    Public Property ParameterNames() As ArrayList
        Get
            ' Created on first read, so AddParameter works without setup, and a setter given
            ' Nothing yields a fresh empty list on the next read.
            If m_ParameterNames Is Nothing Then
                m_ParameterNames = New ArrayList
            End If
            Return m_ParameterNames
        End Get
        Set(ByVal Value As ArrayList)
            m_ParameterNames = Value
        End Set
    End Property

    Public Property ParameterValues() As ArrayList
        Get
            If m_ParameterValues Is Nothing Then
                m_ParameterValues = New ArrayList
            End If
            Return m_ParameterValues
        End Get
        Set(ByVal Value As ArrayList)
            m_ParameterValues = Value
        End Set
    End Property

    Public Property BigXAxisName() As String
        Get
            Return m_BigXAxisName
        End Get
        Set(ByVal Value As String)
            m_BigXAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property BigYAxisName() As String
        Get
            Return m_BigYAxisName
        End Get
        Set(ByVal Value As String)
            m_BigYAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property BigTitle() As String
        Get
            Return m_BigTitle
        End Get
        Set(ByVal Value As String)
            m_BigTitle = Value
            ' The title goes straight to the chart label; a blank BigTitle also stops UpdateGraphs
            ' from drawing the big chart.
            lblBigChart.Text = Value
            Invalidate()
        End Set
    End Property

    Public Property BigSpName() As String
        Get
            Return m_BigSpName
        End Get
        Set(ByVal Value As String)
            m_BigSpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1XAxisName() As String
        Get
            Return m_Small1XAxisName
        End Get
        Set(ByVal Value As String)
            m_Small1XAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1YAxisName() As String
        Get
            Return m_Small1YAxisName
        End Get
        Set(ByVal Value As String)
            m_Small1YAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1Title() As String
        Get
            Return m_Small1Title
        End Get
        Set(ByVal Value As String)
            m_Small1Title = Value
            ' A blank Small1Title hides pnlSmallChart1 in ConfigureForView and skips its drawing
            ' in UpdateGraphs.
            lblSmallChart1.Text = Value
            Invalidate()
        End Set
    End Property

    Public Property Small1SpName() As String
        Get
            Return m_Small1SpName
        End Get
        Set(ByVal Value As String)
            m_Small1SpName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2XAxisName() As String
        Get
            Return m_Small2XAxisName
        End Get
        Set(ByVal Value As String)
            m_Small2XAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2YAxisName() As String
        Get
            Return m_Small2YAxisName
        End Get
        Set(ByVal Value As String)
            m_Small2YAxisName = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2Title() As String
        Get
            Return m_Small2Title
        End Get
        Set(ByVal Value As String)
            m_Small2Title = Value
            ' A blank Small2Title hides pnlSmallChart2 in ConfigureForView and skips its drawing
            ' in UpdateGraphs.
            lblSmallChart2.Text = Value
            Invalidate()
        End Set
    End Property

    Public Property Small2SpName() As String
        Get
            Return m_Small2SpName
        End Get
        Set(ByVal Value As String)
            m_Small2SpName = Value
            Invalidate()
        End Set
    End Property

    'Routine to set a parameter name and value
    Public Sub AddParameter(ByVal name As String, ByVal value As Object)
        ' Both lists grow together so their indexes stay paired. Adding a name twice leaves the
        ' later value unused, because the first pass already replaces every occurrence of that
        ' name.
        ParameterNames.Add(name)
        ParameterValues.Add(value)
    End Sub

    Public Sub DrawBigGraph()
    End Sub

    Public Sub DrawSmall1Graph()
    End Sub

    Public Sub DrawSmall2Graph()
    End Sub

    Private Function BuildAndExecuteSql(ByVal sqlWithParameterNames As String, _
                                        Optional ByVal extraParameterName As String = "", _
                                        Optional ByVal extraParameterValue As String = "") As System.Data.DataTable
        Dim sql As String

        'Replace all parameter names with the parameter values and then execute
        sql = sqlWithParameterNames
        Try
            For i As Integer = 0 To ParameterNames.Count - 1
                ' Replacement is plain text in list order. A name that is a prefix of a later
                ' name, such as @id before @id2, also rewrites the longer one, leaving the first
                ' value followed by 2, so longer names must come first. If ParameterValues is
                ' shorter than ParameterNames, Item throws and the Catch reports it.
                sql = Replace(sql, CStr(ParameterNames.Item(i)), CStr(ParameterValues.Item(i)))
            Next

            'Also, if present, replace the extra parameter
            If extraParameterName.Trim.Length > 0 Then
                ' Applied only when the name is not blank; the detail loader uses this for the
                ' category_id placeholder.
                sql = Replace(sql, extraParameterName, extraParameterValue)
            End If

            'Now, finally, run it
            Return ExecSqlReturnDataTable(sql)
        Catch ex As Exception
            ' On any failure the user sees the SQL as substituted so far, and the caller gets
            ' Nothing instead of a table.
            MsgBox("Error in BuildAndExecuteSql. SQL = " & sql & ". " & ex.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Order matters: ConfigureForView runs first and also turns Nothing small titles into empty
    ''' strings. Charts are then drawn for non-blank titles, and last the categories reload, which
    ''' also clears and rebuilds lvDetails.
    ''' </summary>
    Public Sub UpdateGraphs()
        'Called when things change. Forces reload of data from sql and redisplay.

        'Configure depending on the view. I.e. make the panels visible or not.
        ConfigureForView()

        ' BigTitle is not normalised by ConfigureForView, so the Nothing check is needed here.
        If Not BigTitle Is Nothing AndAlso BigTitle.Trim <> "" Then
            DrawBigGraph()
        End If

        If Not Small1Title Is Nothing AndAlso Small1Title.Trim <> "" Then
            DrawSmall1Graph()
        End If

        If Not Small2Title Is Nothing AndAlso Small2Title.Trim <> "" Then
            DrawSmall2Graph()
        End If

        LoadCategories()
    End Sub

    Private Sub ResizeSmallChartHeight()
        If ResultsView = View.Graphs Then
            ' Splits the small-chart area evenly: with pnlSmallCharts 300 high and a 4-pixel
            ' splitter, pnlSmallChart1 becomes 148 and the second chart gets the rest. Skipped in
            ' List view, where the charts are hidden.
            pnlSmallChart1.Height = CInt((pnlSmallCharts.Height - splSmallCharts.Height) / 2)
        End If
    End Sub

    ''' <summary>
    ''' Run on load, on resize and after splitter moves so the two small charts stay equal in
    ''' height.
    ''' </summary>
    Private Sub splMainHorizontal_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles splMainHorizontal.SplitterMoved
        ResizeSmallChartHeight()
    End Sub

    Private Sub UcResultsBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeSmallChartHeight()
    End Sub

    Public Sub Swap(ByRef x As String, ByRef y As String)
        Dim tmp As String
        tmp = x
        x = y
        y = tmp
    End Sub

    Public Sub Swap(ByRef x As Label, ByRef y As Label)
        'Swaps the text in two labels
        Dim tmp As String

        tmp = x.Text
        x.Text = y.Text
        y.Text = tmp
        ' Refresh repaints at once so the swapped text shows before any further work on the UI
        ' thread.
        x.Refresh()
        y.Refresh()
    End Sub

    ''' <summary>
    ''' Category rows are read as id, image index, name and count in columns 0 to 3. Any exception,
    ''' including a Nothing table from BuildAndExecuteSql, ends the load silently, keeping whatever
    ''' rows were already added.
    ''' </summary>
    Private Sub LoadCategories()
        'Loads the lvCategory listview
        'Execute the sql in BigSpName

        Try
            Dim lvItem As ListViewItem
            lvCategory.Items.Clear()

            'Set the column names
            lvCategory.Columns.Item(0).Text = BigXAxisName
            lvCategory.Columns.Item(1).Text = BigYAxisName

            'Size columns to zero so they will locate
            lvCategory.Columns.Item(0).Width = 0
            ' Zeroing first lets the columns shrink for new data, because AdjustColumnWidth only
            ' ever widens a column.
            lvCategory.Columns.Item(1).Width = 0
            ' Headers are measured with extra X characters so the header text keeps some padding.
            AdjustColumnWidth(lvCategory, 0, BigXAxisName & "XXX")
            AdjustColumnWidth(lvCategory, 1, BigYAxisName & "XXXXX")

            'Put "All" at the top of the list from the image List
            lvCategory.Items.Add("All", AllImageIndex)
            ' The All row keeps a running total of column 3 and has no Tag, so selecting it
            ' substitutes 0 for category_id, since CInt of Nothing is 0.
            lvCategory.Items(0).SubItems.Add("0")

            'Now the rows themselves
            For Each dr As DataRow In BuildAndExecuteSql(BigSpName).Rows
                lvItem = New ListViewItem(CStr(dr(2)))
                lvItem.Tag = CInt(dr(0))
                lvItem.ImageIndex = CInt(dr(1))
                ' Counts go through CInt, so a fractional count is rounded to a whole number both
                ' here and in the total.
                lvItem.SubItems.Add(CStr(CInt(dr(3))))
                lvCategory.Items.Add(lvItem)
                ' Adds this row's count to the All total: counts of 3 and 5 give All a total of 8.
                lvCategory.Items(0).SubItems(1).Text = CStr(CInt(lvCategory.Items(0).SubItems(1).Text) + CInt(dr(3)))

                'Adjust column widths as necessary
                AdjustColumnWidth(lvCategory, 0, CStr(dr(2)))
                AdjustColumnWidth(lvCategory, 1, CStr(dr(3)))
            Next

            'Reset colors to alternate since we loaded up
            lvCategory.SetColors()

            'Make the headers clickable too
            lvCategory.EnableColumnSorting()

            'Clear out the lvDetails items
            lvDetails.Clear()

            'Set the category width to sum of displayed columns, position split after it
            lvCategory.Width = lvCategory.Columns.Item(0).Width + lvCategory.Columns.Item(1).Width
            ' The splitter sits one pixel past the category list, which has just been sized to
            ' exactly its two columns.
            splDetails.Left = lvCategory.Width + 1

            'Select the first item
            lvCategory.SelectFirstItem()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads lvDetails for the selected category. Columns 0 and 1 of the detail query become each
    ''' row's Tag and ImageIndex; columns from 2 onward are displayed, so listview column n shows
    ''' result column n + 2.
    ''' </summary>
    Private Sub lvCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvCategory.SelectedIndexChanged
        Dim done As Boolean
        Dim dt As DataTable
        Dim lvItem As ListViewItem
        Dim sql As String
        Dim alignment As HorizontalAlignment
        Dim typeNameUpper As String
        Dim gr As Graphics
        Dim colWidth As SizeF
        Dim dr As DataRow
        Dim s As String

        Try
            'Delete all children of lvDetail
            Dim selitem As ListViewItem = lvCategory.SelectedItem
            If selitem Is Nothing Then Exit Sub
            ' The wait cursor is set only after the empty-selection exit, so every later path,
            ' including the Catch, restores the arrow.
            Me.Cursor = Cursors.WaitCursor

            'Execute big sql to load the detail masking the category. Pass the category ID of the first column (in Tag property)
            sql = BigDetailSpName
            ' Matched by text, so any category whose name is exactly All also takes the
            ' BigAllSpName query.
            If selitem.Text = "All" Then
                sql = BigAllSpName
            End If
            lvDetails.BeginUpdate()
            ' Updates are suspended and the list hidden while rows load; both the normal path and
            ' the Catch undo this.
            lvDetails.Visible = False
            lvDetails.Items.Clear()

            ' A Nothing table from a failed query throws at dt.Columns or dt.Rows and lands in the
            ' Catch, leaving lvDetails empty.
            dt = BuildAndExecuteSql(sql, "category_id", CStr(CInt(selitem.Tag)))
            done = False

            'Resize columns if desired or first time thru
            If lvDetails.Columns.Count = 0 Then
                ' Headers exist only after a category reload has cleared them, so switching
                ' categories within one load reuses the old headers and widths. done marks the
                ' pass that may widen them.
                done = True

                'Create the column headings - get everything after the first two
                For i As Integer = 2 To dt.Columns.Count - 1
                    'Set the alignment to left if its a char type, right if not
                    typeNameUpper = dt.Columns.Item(i).DataType.Name.ToUpper
                    ' Type names such as String and Char align left; Int32, Decimal, DateTime and
                    ' any other type align right.
                    If typeNameUpper Like "*CHAR*" OrElse typeNameUpper Like "*STRING*" Then
                        alignment = HorizontalAlignment.Left
                    Else
                        alignment = HorizontalAlignment.Right
                    End If

                    'Add the column and measure it
                    gr = Graphics.FromHwnd(lvDetails.Handle)
                    colWidth = gr.MeasureString(dt.Columns.Item(i).ColumnName.Trim, lvDetails.Font)
                    gr.Dispose()
                    ' Each header starts 8 pixels wider than its measured name, and row values
                    ' below may widen it further.
                    lvDetails.Columns.Add(dt.Columns.Item(i).ColumnName.Trim, CInt(colWidth.Width + 8), alignment)
                Next
            End If

            'Now add the rows
            For Each dr In dt.Rows
                'Put the device name in the first column
                lvItem = New ListViewItem
                lvItem.Tag = CInt(dr.Item(0))
                lvItem.ImageIndex = CInt(dr.Item(1))

                'For each remaining column, add to the listview item
                For i As Integer = 2 To dt.Columns.Count - 1
                    'Get the string value
                    If dr.IsNull(i) Then
                        s = ""
                    Else
                        s = Trim(CStr(dr(i)))
                    End If

                    'Reformat as percent if it is a PCT column
                    If dt.Columns(i).ColumnName.Trim.ToUpper Like "PCT *" AndAlso IsNumeric(s) Then
                        s = FormatPercent(CDbl(s), 2)
                    End If

                    'Add to the item
                    If i = 2 Then
                        lvItem.Text = s
                    Else
                        lvItem.SubItems.Add(s)
                    End If

                    'Adjust column width if necessary
                    If done Then
                        ' Result column i fills listview column i - 2.
                        AdjustColumnWidth(lvDetails, i - 2, s)
                    End If
                Next

                'Finally add item to the listview
                lvDetails.Items.Add(lvItem)
            Next

            'Select the first item
            lvDetails.SelectFirstItem()

            'Colors and sorting
            lvDetails.SetColors()
            lvDetails.EnableColumnSorting()

            'Unignore screen changes for lvDetails
            lvDetails.EndUpdate()

            'Generate event
            RaiseEvent DetailsLoaded(lvDetails)

            'Show lvDetail
            lvDetails.Visible = True

            'Done
            Me.Cursor = Cursors.Arrow

        Catch ex As Exception
            ' Restores the view and cursor on any failure; rows added before the failure stay in
            ' the list.
            lvDetails.EndUpdate()
            lvDetails.Visible = True
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column header of lvCategory, which LoadCategories sets to BigXAxisName,
    ''' not the selected row's text; returns an empty string if that column cannot be read.
    ''' </summary>
    Public Function CurrentCategory() As String
        'Returns the current category name
        Try
            CurrentCategory = lvCategory.Columns.Item(0).Text
        Catch ex As Exception
            CurrentCategory = ""
        End Try
    End Function

    ''' <summary>
    ''' Uses the same measure as AdjustColumnWidth but without its 5-pixel padding, and only returns
    ''' the width without changing the column.
    ''' </summary>
    Public Function ComputeColumnWidth(ByVal lv As ListView, ByVal columnNbr As Integer, ByVal text As String) As Integer
        'Computes the column width as it should be
        Dim gr As Graphics
        Dim colWidth As SizeF

        gr = Graphics.FromHwnd(lv.Handle)
        colWidth = gr.MeasureString(text, lv.Font)
        gr.Dispose()
        ComputeColumnWidth = CInt(colWidth.Width)
        ' Column 0 also holds the item's small image, so the image width is added there.
        If columnNbr = 0 And Not lv.SmallImageList Is Nothing Then
            ComputeColumnWidth = ComputeColumnWidth + lv.SmallImageList.ImageSize.Width
        End If
    End Function

    Public Sub AdjustColumnWidth(ByVal lv As ListView, ByVal columnNbr As Integer, ByVal text As String)
        'Computes the minimum width to display the given text in the given column and adjusts it
        Dim gr As Graphics
        Dim colWidth As SizeF
        Dim w As Integer

        gr = Graphics.FromHwnd(lv.Handle)
        colWidth = gr.MeasureString(text, lv.Font)
        gr.Dispose()
        ' Example: text measuring 40.3 pixels gives 45, and a 16-pixel image in column 0 brings it
        ' to 61; a column already 70 wide is left alone.
        w = CInt(colWidth.Width + 5)
        If columnNbr = 0 And Not lv.SmallImageList Is Nothing Then
            w = w + lv.SmallImageList.ImageSize.Width
        End If
        If w > lv.Columns.Item(columnNbr).Width Then
            lv.Columns.Item(columnNbr).Width = w
        End If
    End Sub

    Private Sub lvDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDetails.DoubleClick
        'Gets called when something is double clicked
        Dim lvi As ListViewItem = lvDetails.SelectedItem

        If lvi Is Nothing Then Exit Sub
        RaiseEvent DetailDoubleClicked(CInt(lvi.Tag))
    End Sub

    Public Function SelectedId() As Integer
        'Returns the Id of the selected detail item, or zero if no selection
        Dim lvi As ListViewItem = lvDetails.SelectedItem

        ' A row whose id is 0 cannot be told apart from having no selection.
        If lvi Is Nothing Then Return 0
        Return CInt(lvi.Tag)
    End Function

    ''' <summary>
    ''' Only changes layout and visibility; it loads no data.
    ''' </summary>
    Private Sub ConfigureForView()
        'Configures the control to accomodate various views

        If Small1Title Is Nothing Then Small1Title = ""
        If Small2Title Is Nothing Then Small2Title = ""

        If Small1Title.Trim = "" Then
            pnlSmallChart1.Visible = False
        Else
            pnlSmallChart1.Visible = True
        End If

        If Small2Title.Trim = "" Then
            pnlSmallChart2.Visible = False
        Else
            pnlSmallChart2.Visible = True
        End If

        If Small1Title.Trim = "" AndAlso Small2Title.Trim = "" Then
            ' With both small titles blank, the small-chart column collapses to zero width;
            ' otherwise it gets a fixed 191 pixels.
            splSmallBigCharts.MinExtra = 0
            pnlSmallCharts.Visible = False
            pnlSmallCharts.Width = 0
        Else
            pnlSmallCharts.Visible = True
            pnlSmallCharts.Width = 191
        End If

        ' List view hides the charts, categories and splitters, leaving lvDetails with the
        ' optional title label above it.
        If Me.ResultsView = View.List Then
            pnlSmallCharts.Visible = False
            pnlBigChart.Visible = False
            lvCategory.Visible = False
            pnlTop.Height = 0
            lvCategory.Dock = DockStyle.None
            lvCategory.Width = 0
            splDetails.Left = 0
            splDetails.Visible = False
            splMainHorizontal.Visible = False

            lvDetails.Left = 0
            lvDetails.Width = Me.Width

            If Not Me.ListViewTitleLabel Is Nothing Then
                Me.ListViewTitleLabel.Parent = pnlBottom
                Me.ListViewTitleLabel.Width = Me.Width
                Me.ListViewTitleLabel.Visible = True
                Me.ListViewTitleLabel.Left = 0
                Me.ListViewTitleLabel.Top = 0
                Me.ListViewTitleLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                Me.ListViewTitleLabel.Visible = True
                lvDetails.Dock = DockStyle.None
                ' lvDetails starts one pixel below the label and is anchored on all sides, so it
                ' keeps filling the rest of the control on resize.
                lvDetails.Top = Me.ListViewTitleLabel.Height + 1
                lvDetails.Left = 0
                lvDetails.Height = Me.Height - Me.ListViewTitleLabel.Height - 1
                lvDetails.Width = Me.Width
                lvDetails.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom

            Else
                If Not Me.ListViewTitleLabel Is Nothing Then
                    Me.ListViewTitleLabel.Visible = False
                End If
                lvDetails.Dock = DockStyle.Fill
            End If

        Else

            ' In Graphs view the category list is docked left at 176 pixels, or hidden at zero
            ' width when ShowCategories is False; LoadCategories later resizes it to fit its
            ' columns.
            If Not ShowCategories Then
                lvCategory.Dock = DockStyle.None
                lvCategory.Width = 0
                lvCategory.Visible = False
            Else
                lvCategory.Visible = True
                lvCategory.Dock = DockStyle.Left
                lvCategory.Width = 176
            End If

            If Not Me.ListViewTitleLabel Is Nothing Then
                Me.ListViewTitleLabel.Visible = False
            End If
            lvDetails.Dock = DockStyle.Fill
            ' pnlSmallCharts is made visible here whatever the titles; with both small titles
            ' blank, its width is still 0 from above.
            pnlSmallCharts.Visible = True
            pnlBigChart.Visible = True
            splDetails.Visible = True
            splMainHorizontal.Visible = True
            pnlTop.Height = 204
        End If

        Me.Invalidate()
    End Sub

    Private Sub UcResultsBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeSmallChartHeight()

    End Sub

    Private Sub lvDetails_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDetails.SelectedIndexChanged
        Dim selectedLvi As ListViewItem = lvDetails.SelectedItem

        If selectedLvi Is Nothing Then Exit Sub
        ' Selection changes that leave nothing selected raise no event.
        RaiseEvent DetailSelected(CInt(selectedLvi.Tag))
    End Sub

    Private Sub lvCategory_ColumnSorted() Handles lvCategory.ColumnSorted
        ' Sorting reorders rows, so SetColors is applied again after each sort.
        lvCategory.SetColors()
    End Sub

    Private Sub lvDetails_ColumnSorted() Handles lvDetails.ColumnSorted
        lvDetails.SetColors()
    End Sub

    Public Function SelectedListViewItem() As ListViewItem
        'Returns the selected listviewitem
        Try
            ' A failure reading SelectedItem yields Nothing, the same result as having no
            ' selection.
            SelectedListViewItem = lvDetails.SelectedItem
        Catch ex As Exception
            SelectedListViewItem = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Chooses the layout ConfigureForView applies: List shows only lvDetails, while Graphs shows
    ''' the charts, categories and details.
    ''' </summary>
    Public Enum View As Integer
        List = 0
        Graphs = 1
    End Enum

End Class
