''' <summary>
''' End Enum: closes the enum body.
''' </summary>
Public Class EndEnumLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches "End Enum"; everything else, including the output, comes from
            ' AggregateClosureLine.
            Return u.StartsWithWords("END", "ENUM")
        End Get
    End Property

End Class
