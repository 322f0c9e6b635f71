''' <summary>
''' Exit While line whose goto label base is "endOfWhileLoop:", numbered when already taken.
''' </summary>
Public NotInheritable Class ExitWhileLine
    Inherits ExitAggregrateLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function IsExitWhileLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        Return "endOfWhileLoop:"
    End Function

End Class
