''' <summary>
''' On Error GoTo 0: turns error handling off.
''' </summary>
Public Class OnErrorGotoZeroLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsOnErrorGotoZeroLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("ON", "ERROR", "GOTO")
        End Get
    End Property

    ''' <summary>
    ''' The end of error handling has no C# statement; the try block ends where its range ends.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
