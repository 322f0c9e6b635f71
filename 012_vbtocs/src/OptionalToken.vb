''' <summary>
''' "Optional" of an argument; C# marks it by its default value.
''' </summary>
Public NotInheritable Class OptionalToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOptionalToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Optional"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
