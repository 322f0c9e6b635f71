''' <summary>
''' Base of the lines that close a routine (End Sub, End Function, End Operator).
''' </summary>
Public MustInherit Class EndRoutineLineAbstract
    Inherits AggregateClosureLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndRoutineLineAbstract() As Boolean
        Return True
    End Function

    Public Overrides Function IsEndRoutineLine() As Boolean
        Return True
    End Function

End Class
