''' <summary>
''' End Try: closes the last try, catch or finally block.
''' </summary>
Public Class EndTryLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "TRY")
        End Get
    End Property

End Class
