''' <summary>
''' "As" before a type. C# writes the type before the name, so the keyword itself writes nothing.
''' </summary>
Public NotInheritable Class AsToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "As"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
