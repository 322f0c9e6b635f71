''' <summary>
''' "Sub" of a Sub statement (a routine returning nothing, void in C#), or of a lambda, Sub(x) ..., written (x) => ....
''' </summary>
Public NotInheritable Class SubToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSubToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Sub"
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
        Return "void"
    End Function

End Class
