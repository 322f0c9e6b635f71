''' <summary>
''' End Set: closes the set block.
''' </summary>
Public Class EndSetLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndSetLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Like EndGetLine, it reports itself as a routine end, so code that tests IsEndRoutineLine
    ''' treats the Set block as a routine body.
    ''' </summary>
    Public Overrides Function IsEndRoutineLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches "End Set"; the closing text comes from AggregateClosureLine.
            Return u.StartsWithWords("END", "SET")
        End Get
    End Property

End Class
