''' <summary>
''' "=": an assignment where a statement or declarator assigns (x = 1, Dim i = 0, For i = 1 ...,
''' Optional a As Integer = 0, New X With {.P = 1}), a comparison (== in C#) everywhere else.
''' </summary>
Public NotInheritable Class EqualsToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsEqualsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "="
        End Get
    End Property

    Public Overrides Function IsComparisonOperator() As Boolean
        Return Not IsAssignment()
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        If IsAssignment() Then Return 0
        Return MyBase.OperatorPrecedence()
    End Function

    Public Overrides Function PlainTargetText() As String
        Return TargetEquals
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsAssignment() Then Return "="
        Return MyBase.ToTargetLanguage(qualifier)
    End Function

    ''' <summary>
    ''' True when this "=" assigns rather than compares.
    ''' </summary>
    Public Function IsAssignment() As Boolean
        Try
            If IsInAttribute Then Return False
            ' Inside parentheses or braces: a default value after Optional, or a member set in an
            ' object initializer (.P = 1).
            Dim depth As Integer = 0
            Dim t As Token = PrevLogicalToken()
            Dim sinceSeparator As Integer = 0
            While t IsNot Nothing
                If t.IsRightParenToken OrElse t.IsArrayEndToken Then
                    depth += 1
                ElseIf t.IsLeftParenToken OrElse t.IsArrayStartToken Then
                    If depth = 0 Then
                        Return IsInitializerOrDefault(t, sinceSeparator)
                    End If
                    depth -= 1
                ElseIf depth = 0 AndAlso t.IsCommaToken Then
                    Return IsInitializerOrDefault(t, sinceSeparator) OrElse IsDeclaratorAfterComma(t)
                ElseIf depth = 0 AndAlso t.IsEqualsToken Then
                    ' Only the first "=" of a statement or declarator assigns.
                    Return False
                ElseIf depth = 0 AndAlso t.IsKeywordToken AndAlso ComparesAfter(t) Then
                    Return False
                End If
                If depth = 0 Then sinceSeparator += 1
                t = t.PrevLogicalToken
            End While
            Return True
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keywords after which an expression, not an assignment, follows.
    ''' </summary>
    Private Shared Function ComparesAfter(ByVal t As Token) As Boolean
        Return t.IsIfToken OrElse t.IsElseIfToken OrElse t.IsWhileToken OrElse t.IsUntilToken OrElse
               t.IsDoToken OrElse t.IsLoopToken OrElse t.IsCaseToken OrElse t.IsReturnToken OrElse
               t.IsSelectToken OrElse t.IsThrowToken OrElse t.IsWhenToken OrElse t.IsToToken OrElse
               t.IsStepToken OrElse t.IsInToken OrElse t.IsThenToken OrElse t.IsLogicalOperator OrElse
               t.IsComparisonOperator OrElse t.IsMathematicalOperatorToken OrElse t.IsNotToken
    End Function

    ''' <summary>
    ''' opener is the "(", "{" or "," before this "=" at its own level: after Optional, or a ".Name"
    ''' right after it, the "=" assigns.
    ''' </summary>
    Private Function IsInitializerOrDefault(ByVal opener As Token, ByVal sinceSeparator As Integer) As Boolean
        Dim n As Token = opener.NextLogicalToken
        If n Is Nothing Then Return False
        If n.IsIdentifierToken AndAlso n.Value.StartsWith(".") AndAlso n.NextLogicalToken Is Me Then Return True
        If n.IsPeriodToken AndAlso n.NextLogicalToken IsNot Nothing AndAlso n.NextLogicalToken.NextLogicalToken Is Me Then Return True
        Dim t As Token = n
        While t IsNot Nothing AndAlso t IsNot Me
            If t.IsOptionalToken Then Return True
            If Not (t.IsModifierToken OrElse t.IsByRefOrByValToken OrElse t.IsParamArrayToken) Then Exit While
            t = t.NextLogicalToken
        End While
        Return False
    End Function

    ''' <summary>
    ''' "Dim a = 1, b = 2": after a comma of a declaration statement the next "=" assigns again.
    ''' </summary>
    Private Function IsDeclaratorAfterComma(ByVal comma As Token) As Boolean
        Dim f As Token = Nothing
        Dim ll As LogicalLine = LogicalLine()
        If ll IsNot Nothing Then f = ll.FirstLogicalToken
        While f IsNot Nothing AndAlso f.IsModifierToken
            f = f.NextLogicalToken
        End While
        If f Is Nothing Then Return False
        Return f.IsDimToken OrElse f.IsConstToken OrElse f.IsStaticToken OrElse
               (ll IsNot Nothing AndAlso ll.FirstLogicalToken IsNot Nothing AndAlso ll.FirstLogicalToken.IsModifierToken AndAlso f.IsIdentifierToken)
    End Function

End Class
