''' <summary>
''' End While (or Wend): closes the while loop.
''' </summary>
Public Class EndWhileLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "WHILE") OrElse u.StartsWithWords("WEND")
        End Get
    End Property

End Class
