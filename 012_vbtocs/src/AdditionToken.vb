''' <summary>
''' "+", addition (or unary plus).
''' </summary>
Public NotInheritable Class AdditionToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAdditionToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "+"
        End Get
    End Property

    ''' <summary>
    ''' A plus with no operand before it is a unary plus, which binds tighter.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing OrElse p.OperatorPrecedence > 0 OrElse p.IsLeftParenToken OrElse p.IsCommaToken OrElse p.IsEqualsToken Then Return 2
        Return 6
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

End Class
