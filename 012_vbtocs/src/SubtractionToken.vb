''' <summary>
''' "-", subtraction or negation.
''' </summary>
Public NotInheritable Class SubtractionToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSubtractionToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "-"
        End Get
    End Property

    ''' <summary>
    ''' A minus with no operand before it is a negation, which binds tighter.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing OrElse p.OperatorPrecedence > 0 OrElse p.IsLeftParenToken OrElse p.IsCommaToken OrElse p.IsEqualsToken Then Return 2
        Return 6
    End Function

End Class
