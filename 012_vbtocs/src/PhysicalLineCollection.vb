''' <summary>
''' The physical lines of a file, in order.
''' </summary>
Public Class PhysicalLineCollection
    Inherits VBConverterObject

    Private m_Contents As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Contents() As ArrayList
        Get
            ' The list is created on first read, so Add, ContentsCount and the indexer work
            ' without setup, and setting Contents to Nothing makes the next read start a new empty
            ' list.
            If m_Contents Is Nothing Then m_Contents = New ArrayList
            Return m_Contents
        End Get
        Set(ByVal Value As ArrayList)
            m_Contents = Value
        End Set
    End Property

    Public Sub Add(ByVal l As PhysicalLine)
        ' A Nothing line is dropped rather than stored.
        If l Is Nothing Then Return
        Contents.Add(l)
    End Sub

    Public Function ContentsCount() As Integer
        Return Contents.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As PhysicalLine
        Get
            ' An index outside 0 to Count-1 gives Nothing instead of throwing; with three lines,
            ' both Item(3) and Item(-1) are Nothing.
            If i < 0 OrElse i >= Contents.Count Then Return Nothing
            Return CType(Contents(i), PhysicalLine)
        End Get
    End Property

End Class
