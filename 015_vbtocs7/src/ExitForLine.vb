''' <summary>
''' Exit For line whose goto label base is "endOfForLoop:", numbered by the base class when already
''' taken.
''' </summary>
Public NotInheritable Class ExitForLine
    Inherits ExitAggregrateLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function IsExitForLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        Return "endOfForLoop:"
    End Function

End Class
