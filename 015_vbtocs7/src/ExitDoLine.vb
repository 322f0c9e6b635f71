''' <summary>
''' Exit Do line whose goto label base is "endOfDoLoop:", numbered by the base class when already
''' taken.
''' </summary>
Public NotInheritable Class ExitDoLine
    Inherits ExitAggregrateLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function IsExitDoLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        Return "endOfDoLoop:"
    End Function

End Class
