''' <summary>
''' ",".
''' </summary>
Public NotInheritable Class CommaToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCommaToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return ","
        End Get
    End Property

End Class
