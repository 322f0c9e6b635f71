''' <summary>
''' End With: closes the block that holds the With object.
''' </summary>
Public Class EndWithLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "WITH")
        End Get
    End Property

End Class
