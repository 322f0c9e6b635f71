''' <summary>
''' "?" making a type nullable.
''' </summary>
Public NotInheritable Class QuestionMarkToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsQuestionMarkToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' There is no ToTargetLanguage override here, so the C# text for "?" comes from KeywordToken.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "?"
        End Get
    End Property

End Class
