''' <summary>
''' "Loop" closing a Do loop.
''' </summary>
Public NotInheritable Class LoopToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLoopToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Loop"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The keyword writes nothing itself; LoopLine.ToTargetLanguage writes the closing brace
        ' and any bottom while condition.
        Return ""
    End Function

End Class
