''' <summary>
''' "From" of a collection initializer or a query.
''' </summary>
Public NotInheritable Class FromToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsFromToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "From"
        End Get
    End Property

End Class
