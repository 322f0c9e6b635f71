''' <summary>
''' The GetType operator, typeof in C#.
''' </summary>
Public NotInheritable Class GetTypeToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsGetTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "GetType"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "typeof"
    End Function

End Class
