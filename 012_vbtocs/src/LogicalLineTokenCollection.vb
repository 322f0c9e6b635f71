''' <summary>
''' The tokens of one logical line, white space and comments included, in source order. Each
''' token's LogicalLineIndex is its index here.
''' </summary>
Public Class LogicalLineTokenCollection
    Inherits TokenCollection

    Private m_LogicalLine As LogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal line As LogicalLine)
        Me.New()
        m_LogicalLine = line
    End Sub

    Public Sub New(ByVal tc As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tc, startIndex, endIndex)
    End Sub

    ''' <summary>
    ''' The line these tokens belong to; Nothing for a free-standing collection.
    ''' </summary>
    Public Property LogicalLine() As LogicalLine
        Get
            Return m_LogicalLine
        End Get
        Set(ByVal Value As LogicalLine)
            m_LogicalLine = Value
        End Set
    End Property

    ''' <summary>
    ''' Puts t at index i in place of the token there, as when a token is reclassified; an index
    ''' at the end appends it.
    ''' </summary>
    Public Sub Replace(ByVal i As Integer, ByVal t As Token)
        If i >= 0 AndAlso i < Contents.Count Then
            Contents(i) = t
        ElseIf i = Contents.Count Then
            Contents.Add(t)
        End If
    End Sub

End Class
