''' <summary>
''' End Class: closes the class body.
''' </summary>
Public Class EndClassLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    ''' <summary>
    ''' Lets other lines recognise a class closure without a type test.
    ''' </summary>
    Public Overrides Function IsEndClassLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches the leading words END and CLASS; the closing text comes from
            ' AggregateClosureLine, because there is no override here.
            Return u.StartsWithWords("END", "CLASS")
        End Get
    End Property

End Class
