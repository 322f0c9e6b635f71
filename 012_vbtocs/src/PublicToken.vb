''' <summary>
''' Visibility "Public".
''' </summary>
Public NotInheritable Class PublicToken
    Inherits VisibilityToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsPublicToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keyword gives the VB spelling, which differs from the C# text only in its capital letter.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Public"
        End Get
    End Property

    ''' <summary>
    ''' VB's Public becomes C#'s lowercase public; the qualifier argument plays no part in the
    ''' result.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "public"
    End Function

End Class
