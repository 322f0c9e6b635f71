''' <summary>
''' Continue For / Do / While: "continue;".
''' </summary>
Public Class ContinueLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Only the first word is tested, so Continue For, Continue Do and Continue While all
            ' become the same "continue;".
            Return u.StartsWithWords("CONTINUE")
        End Get
    End Property

    ''' <summary>
    ''' A Case block may end with this line, because in C# continue also leaves the switch section.
    ''' </summary>
    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "continue;"
    End Function

End Class
