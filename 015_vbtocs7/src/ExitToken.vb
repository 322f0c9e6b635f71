''' <summary>
''' Keyword token for "Exit", recognised through IsExitToken.
''' </summary>
Public NotInheritable Class ExitToken
    Inherits KeywordToken
    Public Sub New()
    End Sub

    Public Overrides Function IsExitToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "Exit"
        End Get
    End Property
End Class
