''' <summary>
''' "Like", pattern matching; C# has no operator for it.
''' </summary>
Public NotInheritable Class LikeToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLikeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Like"
        End Get
    End Property

End Class
