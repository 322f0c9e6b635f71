''' <summary>
''' Exit Try line that always uses a goto with label base "endOfTry:", since a C# break leaves a
''' loop or switch, not a try block.
''' </summary>
Public NotInheritable Class ExitTryLine
    Inherits ExitAggregrateLine

    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function IsExitTryLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        Return "endOfTry:"
    End Function

    Public Overrides Function IsComplexExit() As Boolean
        Return True
    End Function
End Class
