''' <summary>
''' Keyword token for "Explicit", recognised through IsExplicitToken.
''' </summary>
Public NotInheritable Class ExplicitToken
    Inherits KeywordToken

    Public Sub New()
    End Sub

    Public Overrides Function IsExplicitToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Explicit"
        End Get
    End Property
End Class
