' The two controls and the report list view, each on a form as the program puts them.
Public Class ControlsTests

    <Fact>
    Public Sub HighlightPanelClickKeepsOnePanelOfItsGroupClicked()
        Using frm As New Form
            Dim first As New HighlightPanel.HighlightPanel With {.Title = "Convert", .Description = "a project"}
            Dim second As New HighlightPanel.HighlightPanel With {.Title = "Options"}
            ' Each panel names the other as related, making a group of two in which only one panel
            ' stays clicked.
            first.RelatedPanels = New HighlightPanel.HighlightPanel() {second}
            second.RelatedPanels = New HighlightPanel.HighlightPanel() {first}
            frm.Controls.Add(first)
            frm.Controls.Add(second)
            Dim clicked As Object = Nothing
            ' The sender is recorded so the test can check which panel raised MouseClicked.
            AddHandler first.MouseClicked, Sub(sender) clicked = sender
            ' The form is shown so the controls are created before the test drives them.
            frm.Show()

            ' The second panel starts clicked, so the click on the first must clear it.
            second.Clicked = True
            ' Highlighting the first panel is expected to leave its related panel unhighlighted.
            first.Highlight()
            Assert.True(first.IsHighlighted())
            Assert.False(second.IsHighlighted())
            ' The panel's own mouse-down handler
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(first, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            ' OnMouseDown is protected on Control, so it is called through reflection as a left
            ' press at (5, 5) would call it. The event is expected to carry the first panel as
            ' sender.
            Assert.Same(first, clicked)
            ' After the click, only the clicked panel of the group keeps Clicked set.
            Assert.True(first.Clicked)
            Assert.False(second.Clicked)
        End Using
    End Sub

    <Fact>
    Public Sub ReportListViewStripesAndSortsByColumn()
        Using frm As New Form
            ' The even and odd colours differ so the striping can be checked row by row after the
            ' sort.
            Dim lv As New ReportListView.ReportListView With {.EvenColor = Color.GhostWhite, .OddColor = Color.White}
            lv.Columns.Add("Name")
            lv.Columns.Add("Errors")
            ' The Errors values are text. An ordinal text sort would order them "10", "100", "9",
            ' so the expected order 9, 10, 100 shows a numeric comparison.
            For Each row As String() In {New String() {"b", "10"}, New String() {"a", "9"}, New String() {"c", "100"}}
                lv.Items.Add(New ListViewItem(row))
            Next
            frm.Controls.Add(lv)
            frm.Show()
            Dim sorted As Integer = 0
            ' Counts ColumnSorted events so the test can check one click gives one sort.
            AddHandler lv.ColumnSorted, Sub() sorted += 1
            lv.EnableColumnSorting()

            ' OnColumnClick is protected on ListView. Invoking it with column 1 does what a click
            ' on the Errors header does.
            Dim click As Reflection.MethodInfo = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            click.Invoke(lv, New Object() {New ColumnClickEventArgs(1)})
            ' The stripes are applied again after the sort, by the rows' new positions: rows 0 and
            ' 2 get EvenColor and row 1 gets OddColor.
            lv.SetColors()
            Assert.Equal(1, sorted)
            Assert.Equal({"9", "10", "100"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
            Assert.Equal(Color.GhostWhite, lv.Items(0).BackColor)
            Assert.Equal(Color.White, lv.Items(1).BackColor)
            Assert.Equal(Color.GhostWhite, lv.Items(2).BackColor)

            ' A second click on the same column reverses the order, so "100" comes first.
            click.Invoke(lv, New Object() {New ColumnClickEventArgs(1)})
            Assert.Equal("100", lv.Items(0).SubItems(1).Text)

            ' Nothing is selected until SelectFirstItem makes the top row the SelectedItem.
            Assert.Null(lv.SelectedItem)
            lv.SelectFirstItem()
            Assert.Same(lv.Items(0), lv.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub ResultsBrowserLoadsCategoriesAndTheirDetails()
        Using frm As New Form
            Dim browser As New ResultsBrowser.UcResultsBrowser With {.Dock = DockStyle.Fill, .ResultsView = ResultsBrowser.UcResultsBrowser.View.List}
            Dim sqlSeen As New List(Of String)
            browser.ExecSqlReturnDataTable =
                Function(sql As String)
                    sqlSeen.Add(sql)
                    Dim dt As New DataTable
                    ' A category query gets two rows. "High" has Id 1 and "Low" has Id 2.
                    If sql.StartsWith("categories") Then
                        dt.Columns.Add("Id", GetType(Integer)) : dt.Columns.Add("ImageIndex", GetType(Integer))
                        dt.Columns.Add("Severity", GetType(String)) : dt.Columns.Add("Count", GetType(Integer))
                        dt.Rows.Add(1, 0, "High", 3)
                        dt.Rows.Add(2, 0, "Low", 4)
                    ElseIf sql = "detail 5 1" Then
                        Return Nothing
                    Else
                        dt.Columns.Add("Id", GetType(Integer)) : dt.Columns.Add("ImageIndex", GetType(Integer))
                        dt.Columns.Add("Project", GetType(String)) : dt.Columns.Add("Pct Accurate", GetType(Double))
                        dt.Rows.Add(7, 0, "p1", 0.9876)
                    End If
                    Return dt
                End Function
            ' The query templates name their parameters. The asserts expect "categories group_id"
            ' to become "categories 5", and the detail template to take the selected category's
            ' Id, giving "detail 5 1" for High.
            browser.AddParameter("group_id", 5)
            browser.BigXAxisName = "Severity"
            browser.BigYAxisName = "Count"
            browser.BigSpName = "categories group_id"
            browser.BigAllSpName = "all group_id"
            browser.BigDetailSpName = "detail group_id category_id"
            Dim details As ListView = Nothing
            ' DetailsLoaded hands over the details ListView so the test can read its rows.
            AddHandler browser.DetailsLoaded, Sub(lv) details = lv
            frm.Controls.Add(browser)
            frm.Show()

            browser.UpdateGraphs()
            ' Pending window messages are processed so that work queued by the update has run
            ' before the asserts.
            Application.DoEvents()

            ' The category query is expected to be issued first. The "all" query may come later in
            ' any position.
            Assert.Equal("categories 5", sqlSeen(0))
            Assert.Contains("all 5", sqlSeen)
            Assert.NotNull(details)
            Assert.Equal("p1", details.Items(0).Text)
            ' The Pct Accurate column is expected as a percentage with two decimals, formatted as
            ' FormatPercent(0.9876, 2) gives it for the current culture.
            Assert.Equal(FormatPercent(0.9876, 2), details.Items(0).SubItems(1).Text)

            ' A category whose detail query fails and returns nothing leaves the details list in view.
            Dim categories As ListView = CType(browser.Controls.Find("lvCategory", True)(0), ListView)
            ' The selection is cleared first so that selecting High is a change the browser reacts
            ' to.
            categories.SelectedItems.Clear()
            ' High has Id 1, so its detail query is "detail 5 1", which returns Nothing.
            categories.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "High").Selected = True
            Application.DoEvents()
            Assert.Contains("detail 5 1", sqlSeen)
            ' The details list is expected to stay visible and to be emptied rather than keep the
            ' earlier row.
            Assert.True(details.Visible)
            Assert.Equal(0, details.Items.Count)
        End Using
    End Sub

End Class
