''' <summary>
''' "With" of a With block or of an object initializer (New X With {...}).
''' </summary>
Public NotInheritable Class WithToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWithToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "With"
        End Get
    End Property

End Class
