''' <summary>
''' "Function" of a Function statement (C# writes the return type in its place), or of a lambda, Function(x) x * 2, written (x) => x * 2.
''' </summary>
Public NotInheritable Class FunctionToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsFunctionToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Function"
        End Get
    End Property

    ''' <summary>
    ''' True for a lambda: the keyword followed by its parameter list inside an expression (after
    ''' "(", ",", "=", an operator or Return), not at the head of a declaration.
    ''' </summary>
    Public Function IsLambda() As Boolean
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsLeftParenToken Then Return False
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing Then Return False
        Return p.IsLeftParenToken OrElse p.IsCommaToken OrElse p.IsEqualsToken OrElse p.IsReturnToken OrElse
               p.IsComparisonOperator OrElse p.IsLogicalOperator OrElse p.IsColonEqualsToken OrElse p.IsAssignmentToken OrElse
               p.IsArrayStartToken OrElse p.IsMathematicalOperatorToken
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsLambda() Then Return ""
        Return ""
    End Function

End Class
