''' <summary>
''' Exit Sub line emitting the base class's bare return; its label base is unused since routine
''' exits are never complex.
''' </summary>
Public NotInheritable Class ExitSubLine
    Inherits ExitRoutineLine


    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsExitSubLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        ShouldntGetHere()
        Return "endOfSub:"
    End Function
End Class
