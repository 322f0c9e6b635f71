''' <summary>
''' "Throw" of a Throw statement.
''' </summary>
Public NotInheritable Class ThrowToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsThrowToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Throw"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The C# keyword is the lower-case word; ThrowLine writes its own "throw" and starts after
        ' this token.
        Return "throw"
    End Function

End Class
