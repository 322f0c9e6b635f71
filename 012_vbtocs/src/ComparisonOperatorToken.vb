''' <summary>
''' A comparison: = &lt;&gt; &lt; &gt; &lt;= &gt;= Is IsNot Like. The result is Boolean.
''' </summary>
Public MustInherit Class ComparisonOperatorToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsComparisonOperatorToken() As Boolean
        Return True
    End Function

    Public Overrides Function IsComparisonOperator() As Boolean
        Return True
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 9
    End Function

    ''' <summary>
    ''' The C# operator with the opposite result ("==" gives "!=", "&lt;" gives "&gt;="), or ""
    ''' when there is none (Like, a TypeOf test).
    ''' </summary>
    Public Shared Function InverseOf(ByVal target As String) As String
        Select Case target
            Case "==" : Return "!="
            Case "!=" : Return "=="
            Case "<" : Return ">="
            Case ">" : Return "<="
            Case "<=" : Return ">"
            Case ">=" : Return "<"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The Not this comparison is the operand of ("Not a = b" is Not (a = b), since a comparison
    ''' binds tighter than Not). C# writes the inverse comparison instead ("a != b"); Nothing when
    ''' no Not applies or the comparison has no inverse.
    ''' </summary>
    Public Function NegatingNotToken() As Token
        If InverseOf(PlainTargetText()) = "" OrElse IsStringNothingTest() Then Return Nothing
        Dim depth As Integer = 0
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Return Nothing
                depth -= 1
            ElseIf depth = 0 Then
                If t.IsNotToken Then
                    Dim n As Token = t.NextLogicalToken
                    ' "Not Not a = b" and "Not -1 = x" are left alone.
                    If n IsNot Nothing AndAlso n.IsNotToken Then Return Nothing
                    Return t
                End If
                If t.IsComparisonOperatorToken OrElse t.IsLogicalToken OrElse t.IsCommaToken OrElse t.IsTypeOfToken OrElse
                   (t.IsKeywordToken AndAlso Not (t.IsMathematicalOperatorToken OrElse t.IsPeriodToken OrElse t.IsMeToken OrElse
                                                  t.IsNothingToken OrElse t.IsBooleanValueToken OrElse t.IsVBVariableTypeToken OrElse
                                                  t.IsConversionFunctionToken OrElse t.IsNewToken OrElse t.IsMyBaseToken OrElse t.IsMyClassToken OrElse
                                                  TypeOf t Is VbConstantToken OrElse t.IsGetTypeToken OrElse t.IsOfToken)) Then
                    Return Nothing
                End If
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' The C# text of the comparison when no Not applies to it.
    ''' </summary>
    Public Overridable Function PlainTargetText() As String
        Return Keyword
    End Function

    ''' <summary>
    ''' True for "s = Nothing" / "s &lt;&gt; Nothing" with a String s: Visual Basic treats "" and
    ''' Nothing alike there, so C# tests string.IsNullOrEmpty(s) (the operand's first token writes
    ''' the call, this token its closing parenthesis, Nothing writes nothing).
    ''' </summary>
    Public Function IsStringNothingTest() As Boolean
        Try
            If Not (IsEqualsToken() OrElse IsNotEqualsToken()) Then Return False
            If IsEqualsToken() AndAlso CType(Me, EqualsToken).IsAssignment() Then Return False
            Dim n As Token = NextLogicalToken()
            If n Is Nothing OrElse Not n.IsNothingToken Then Return False
            Dim p As Token = PrevLogicalToken()
            If p Is Nothing OrElse Not p.IsIdentifierReferenceToken Then Return False
            Dim pp As Token = p.PrevLogicalToken
            If pp IsNot Nothing AndAlso (pp.IsPeriodToken OrElse pp.IsRightParenToken) Then Return False
            Dim def As IIdentifierDefinition = CType(p, IdentifierReferenceToken).Definition
            If def Is Nothing OrElse def.IsMethod OrElse def.Type Is Nothing Then Return False
            Return def.Type.ToTargetLanguage("") = TargetStringType
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True for &lt;, &gt;, &lt;= or &gt;= between two strings: C# has no such operators for strings,
    ''' so "a &lt; b" is written string.CompareOrdinal(a, b) &lt; 0 (Option Compare Binary): the left
    ''' operand's first token writes the call, this token the comma, the right operand's last
    ''' token the rest (OrderingSuffix).
    ''' </summary>
    Public Function IsStringOrdering() As Boolean
        If Not (IsLessThanToken() OrElse IsGreaterThanToken() OrElse IsLessThanOrEqualToken() OrElse IsGreaterThanOrEqualToken()) Then Return False
        Return MathematicalOperatorToken.RangeType(OperandStartBefore(Me), PrevLogicalToken()) = TargetStringType AndAlso MathematicalOperatorToken.RangeType(NextLogicalToken(), OperandEndAfter(Me)) = TargetStringType
    End Function

    ''' <summary>
    ''' True for = &lt;&gt; &lt; &gt; &lt;= &gt;= between an Object and an operand of a known type: Visual Basic
    ''' compares late-bound, so C# writes Operators.ConditionalCompareObjectGreater(o, 1, false)
    ''' (written as a string ordering is: OrderingPrefix, the comma, OrderingSuffix).
    ''' </summary>
    Public Function IsObjectComparison() As Boolean
        If InverseOf(PlainTargetText()) = "" OrElse IsIsToken() OrElse IsIsNotToken() OrElse Not IsComparisonOperator() Then Return False
        Dim l As String = MathematicalOperatorToken.RangeType(OperandStartBefore(Me), PrevLogicalToken())
        Dim r As String = MathematicalOperatorToken.RangeType(NextLogicalToken(), OperandEndAfter(Me))
        Return (l = TargetObjectClass AndAlso r <> "") OrElse (r = TargetObjectClass AndAlso l <> "")
    End Function

    ''' <summary>
    ''' What the left operand's first token writes for a string ordering or an Object comparison
    ''' (the inverse comparison under Not); "" for any other.
    ''' </summary>
    Public Function OrderingPrefix() As String
        If IsObjectComparison() Then
            Dim op As String = PlainTargetText()
            If NegatingNotToken() IsNot Nothing Then op = InverseOf(op)
            Return "Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObject" & {"Equal", "NotEqual", "Less", "Greater", "LessEqual", "GreaterEqual"}(Array.IndexOf({"==", "!=", "<", ">", "<=", ">="}, op)) & "("
        End If
        If IsStringOrdering() Then Return TargetStringType & ".CompareOrdinal("
        Return ""
    End Function

    ''' <summary>
    ''' What follows the right operand of a string ordering: ") &lt; 0" (inverted under Not); of an Object comparison ", false)".
    ''' </summary>
    Public Function OrderingSuffix() As String
        If IsObjectComparison() Then Return ", false)"
        Dim op As String = PlainTargetText()
        If NegatingNotToken() IsNot Nothing Then op = InverseOf(op)
        Return ") " & op & " 0"
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsStringNothingTest() Then Return ")"
        If IsStringOrdering() OrElse IsObjectComparison() Then Return ","
        Dim s As String = PlainTargetText()
        If NegatingNotToken() IsNot Nothing Then Return InverseOf(s)
        Return s
    End Function

End Class
