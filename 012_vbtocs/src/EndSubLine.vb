''' <summary>
''' End Sub: closes the method body.
''' </summary>
Public Class EndSubLine
    Inherits EndRoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndSubLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("END", "SUB")
        End Get
    End Property

End Class
