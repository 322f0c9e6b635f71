' The list view of the program's reports: a ListView in Details view with rows striped in
' two colours and columns that sort when their header is clicked.
Public Class ReportListView
    Inherits ListView

    Public Event ColumnSorted()

    Private m_clrEven As Color = Color.White
    Private m_clrOdd As Color = Color.White
    Private m_bSortingEnabled As Boolean
    Private m_iSortColumn As Integer = -1
    Private m_bAscending As Boolean = True

    Public Sub New()
        MyBase.New()
        Me.View = System.Windows.Forms.View.Details
        Me.FullRowSelect = True
    End Sub

    Public Property EvenColor() As Color
        Get
            Return m_clrEven
        End Get
        Set(ByVal Value As Color)
            m_clrEven = Value
        End Set
    End Property

    Public Property OddColor() As Color
        Get
            Return m_clrOdd
        End Get
        Set(ByVal Value As Color)
            m_clrOdd = Value
        End Set
    End Property

    ' The first selected item, or Nothing when none is selected
    Public ReadOnly Property SelectedItem() As ListViewItem
        Get
            If Me.SelectedItems.Count = 0 Then Return Nothing
            Return Me.SelectedItems(0)
        End Get
    End Property

    ' Paints the rows alternately in EvenColor and OddColor (the first row counts as even)
    Public Sub SetColors()
        For i As Integer = 0 To Me.Items.Count - 1
            Me.Items(i).BackColor = If(i Mod 2 = 0, m_clrEven, m_clrOdd)
        Next
    End Sub

    Public Sub SelectFirstItem()
        If Me.Items.Count = 0 Then Exit Sub
        Me.SelectedItems.Clear()
        Me.Items(0).Selected = True
        Me.Items(0).Focused = True
        Me.Items(0).EnsureVisible()
    End Sub

    Public Sub EnableColumnSorting()
        m_bSortingEnabled = True
    End Sub

    ' A click on a column header sorts by that column; a second click on the same column reverses the order
    Private Sub ReportListViewColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles Me.ColumnClick
        If Not m_bSortingEnabled Then Exit Sub
        If e.Column = m_iSortColumn Then
            m_bAscending = Not m_bAscending
        Else
            m_iSortColumn = e.Column
            m_bAscending = True
        End If
        Me.ListViewItemSorter = New ColumnComparer(m_iSortColumn, m_bAscending)
        Me.Sort()
        RaiseEvent ColumnSorted()
    End Sub

    ' Compares two rows by the text of one column: numbers as numbers, dates as dates, the rest as text
    Private Class ColumnComparer
        Implements IComparer

        Private m_iColumn As Integer
        Private m_bAscending As Boolean

        Public Sub New(ByVal column As Integer, ByVal ascending As Boolean)
            m_iColumn = column
            m_bAscending = ascending
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim a As String = CellText(CType(x, ListViewItem))
            Dim b As String = CellText(CType(y, ListViewItem))
            Dim result As Integer
            Dim da, db As Double
            Dim ta, tb As Date
            If Double.TryParse(a.TrimEnd("%"c), da) AndAlso Double.TryParse(b.TrimEnd("%"c), db) Then
                result = da.CompareTo(db)
            ElseIf Date.TryParse(a, ta) AndAlso Date.TryParse(b, tb) Then
                result = ta.CompareTo(tb)
            Else
                result = String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
            End If
            Return If(m_bAscending, result, -result)
        End Function

        Private Function CellText(ByVal lvi As ListViewItem) As String
            If m_iColumn >= lvi.SubItems.Count Then Return ""
            Return lvi.SubItems(m_iColumn).Text
        End Function
    End Class

End Class
