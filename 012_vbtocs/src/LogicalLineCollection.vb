''' <summary>
''' An ordered list of logical lines.
''' </summary>
Public Class LogicalLineCollection
    Inherits VBConverterObject

    ''' <summary>
    ''' Created lazily by the Contents getter, so it can be Nothing until first read; assigning
    ''' Nothing through Contents gives a fresh empty list on the next read.
    ''' </summary>
    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Sub Add(ByVal l As LogicalLine)
        ' A Nothing line is dropped rather than stored.
        If l Is Nothing Then Return
        Contents.Add(l)
    End Sub

    ''' <summary>
    ''' Appends every line of c, in its order.
    ''' </summary>
    Public Sub Add(ByVal c As LogicalLineCollection)
        If c Is Nothing Then Return
        Contents.AddRange(c.Contents)
    End Sub

    ' Puts l at index, moving the lines from there on one place later.
    Public Sub Insert(ByVal index As Integer, ByVal l As LogicalLine)
        If l Is Nothing Then Return
        ' The index is clamped instead of rejected: -3 becomes 0 and anything past Count appends,
        ' so Insert does not throw for range.
        If index < 0 Then index = 0
        If index > Contents.Count Then index = Contents.Count
        Contents.Insert(index, l)
    End Sub

    Public Sub Remove(ByVal l As LogicalLine)
        Contents.Remove(l)
    End Sub

    Public Function Contains(ByVal l As LogicalLine) As Boolean
        Return Contents.Contains(l)
    End Function

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As LogicalLine
        Get
            ' An out-of-range index yields Nothing instead of throwing, which First and Last rely
            ' on for an empty collection.
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), LogicalLine)
        End Get
    End Property

    Public Function First() As LogicalLine
        Return Item(0)
    End Function

    Public Function Last() As LogicalLine
        ' On an empty collection Count - 1 is -1, so this returns Nothing.
        Return Item(Contents.Count - 1)
    End Function

    Public Overrides Function ToString() As String
        Return "Collection With " & ContentsCount() & " Lines"
    End Function

End Class
