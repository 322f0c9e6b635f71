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
        If InverseOf(PlainTargetText()) = "" Then Return Nothing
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

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = PlainTargetText()
        If NegatingNotToken() IsNot Nothing Then Return InverseOf(s)
        Return s
    End Function

End Class
