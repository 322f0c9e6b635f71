''' <summary>
''' Visibility "Private".
''' </summary>
Public NotInheritable Class PrivateToken
    Inherits VisibilityToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsPrivateToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Private"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The result is the same lowercase keyword whatever the qualifier, which is ignored, and
        ' whatever case the source used.
        Return "private"
    End Function

End Class
