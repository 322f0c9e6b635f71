''' <summary>
''' "&gt;=".
''' </summary>
Public NotInheritable Class GreaterThanOrEqualToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsGreaterThanOrEqualToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return ">="
        End Get
    End Property

End Class
