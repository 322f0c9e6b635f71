''' <summary>
''' "New", creating an object or naming a constructor.
''' </summary>
Public NotInheritable Class NewToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNewToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "New"
        End Get
    End Property

    ''' <summary>
    ''' Written as lower-case new whatever the qualifier; object creation uses the same keyword
    ''' position in both languages.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "new"
    End Function

End Class
