''' <summary>
''' "Catch" of a Try block.
''' </summary>
Public NotInheritable Class CatchToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCatchToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Catch"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Only the bare keyword; CatchLine.ToTargetLanguage writes the whole clause, closing the
        ' Try block's brace and adding the variable and When filter.
        Return "catch"
    End Function

End Class
