''' <summary>
''' Stop: breaks into the debugger.
''' </summary>
Public Class StopLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Only a line holding Stop alone matches; a line with Stop followed by more tokens is
            ' left to other line kinds.
            Return u.StartsWithWords("STOP") AndAlso u.LogicalTokenCount = 1
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Unlike StopToken, writes a whole statement, semicolon included.
        Return "System.Diagnostics.Debugger.Break();"
    End Function

End Class
