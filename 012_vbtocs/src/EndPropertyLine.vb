''' <summary>
''' End Property: closes the property body.
''' </summary>
Public Class EndPropertyLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndPropertyLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches "End Property". Unlike EndGetLine and EndSetLine, it does not override
            ' IsEndRoutineLine.
            Return u.StartsWithWords("END", "PROPERTY")
        End Get
    End Property

End Class
