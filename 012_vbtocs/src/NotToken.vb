''' <summary>
''' "Not": bitwise complement on numbers, logical negation on Booleans.
''' </summary>
Public NotInheritable Class NotToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNotToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Not"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 10
    End Function

    ''' <summary>
    ''' Not has a single operand, the one after it: an integral one gives the complement ~.
    ''' </summary>
    Public Overrides Function IsBitwiseOperator() As Boolean
        Return IsIntegralOperand(NextLogicalToken())
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatedComparison() IsNot Nothing Then Return ""
        If IsBitwiseOperator() Then Return "~"
        Return "!"
    End Function

    ''' <summary>
    ''' The comparison this Not applies to ("Not a = b"), which is then written inverted ("a !=
    ''' b"); Nothing when Not applies to a plain operand.
    ''' </summary>
    Public Function NegatedComparison() As ComparisonOperatorToken
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return Nothing
                depth -= 1
            ElseIf depth = 0 Then
                If t.IsComparisonOperatorToken Then
                    Dim c As ComparisonOperatorToken = CType(t, ComparisonOperatorToken)
                    If c.NegatingNotToken() Is Me Then Return c
                    Return Nothing
                End If
                If t.IsLogicalToken OrElse t.IsCommaToken OrElse t.IsThenToken Then Return Nothing
            End If
            t = t.NextLogicalToken
        End While
        Return Nothing
    End Function

End Class
