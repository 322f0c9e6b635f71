''' <summary>
''' "&amp;", string concatenation, written + in C#. When neither operand is known to be a
''' string, + would add numbers, so an empty string is put between them ("1 &amp; 2" is
''' 1 + "" + 2, "12").
''' </summary>
Public NotInheritable Class ConcatenationToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConcatenationToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "&"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 7
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        Return "+"
    End Function

    ''' <summary>
    ''' True for a token that ends an operand of "&amp;" (operators binding less tightly, commas,
    ''' statement keywords); "&amp;" itself separates operands too.
    ''' </summary>
    Private Shared Function BoundsOperand(ByVal t As Token) As Boolean
        If t.IsConcatenationToken OrElse t.IsCommaToken OrElse t.IsArrayStartToken OrElse t.IsArrayEndToken OrElse
           t.IsComparisonOperator OrElse t.IsEqualsToken OrElse t.IsLogicalToken OrElse t.IsAssignmentToken OrElse
           t.IsColonEqualsToken OrElse t.IsShiftLeftToken OrElse t.IsShiftRightToken Then Return True
        If Not t.IsKeywordToken Then Return False
        ' Keywords that are part of an expression.
        If t.IsMathematicalOperatorToken OrElse t.IsPeriodToken OrElse t.IsMeToken OrElse t.IsMyBaseToken OrElse t.IsMyClassToken OrElse
           t.IsNothingToken OrElse t.IsBooleanValueToken OrElse t.IsNewToken OrElse t.IsVBVariableTypeToken OrElse
           t.IsConversionFunctionToken OrElse t.IsGetTypeToken OrElse TypeOf t Is VbConstantToken OrElse t.IsOfToken OrElse
           t.IsQuestionMarkToken OrElse t.IsExclamationToken OrElse t.IsLeftParenToken OrElse t.IsRightParenToken Then Return False
        If t.IsIfToken AndAlso CType(t, IfToken).IsOperator Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The first token of the operand before this "&amp;".
    ''' </summary>
    Public Function LeftOperandFirst() As Token
        Dim first As Token = Nothing
        Dim depth As Integer = 0
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso BoundsOperand(t) Then
                Exit While
            End If
            first = t
            t = t.PrevLogicalToken
        End While
        Return first
    End Function

    ''' <summary>
    ''' The last token of the operand after this "&amp;".
    ''' </summary>
    Public Function RightOperandLast() As Token
        Dim last As Token = Nothing
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso BoundsOperand(t) Then
                Exit While
            End If
            last = t
            t = t.NextLogicalToken
        End While
        Return last
    End Function

    ''' <summary>
    ''' True for the first "&amp;" of a chain a &amp; b &amp; c.
    ''' </summary>
    Public Function IsChainStart() As Boolean
        Dim f As Token = LeftOperandFirst()
        If f Is Nothing Then Return False
        Dim p As Token = f.PrevLogicalToken
        Return p Is Nothing OrElse Not p.IsConcatenationToken
    End Function

    ''' <summary>
    ''' True when the operand first..last holds a binary + or - outside parentheses: Visual Basic
    ''' adds before it joins ("n=" &amp; a + b), C# + would join, so the operand gets
    ''' parentheses.
    ''' </summary>
    Public Shared Function HasTopLevelAddition(ByVal first As Token, ByVal last As Token) As Boolean
        If first Is Nothing OrElse last Is Nothing Then Return False
        Dim depth As Integer = 0
        Dim t As Token = first
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso (t.IsAdditionToken OrElse t.IsSubtractionToken) AndAlso t.OperatorPrecedence = 6 Then
                Return True
            End If
            If t Is last Then Exit While
            t = t.NextLogicalToken
        End While
        Return False
    End Function

    ''' <summary>
    ''' True when the first operand of the chain is known to be a string, so C# + joins from the
    ''' start; otherwise the chain starts with an empty string (F(1) &amp; F(2) is "12", not 3).
    ''' </summary>
    Public Function ChainStartsWithString() As Boolean
        Try
            Dim f As Token = LeftOperandFirst()
            Dim l As Token = PrevLogicalToken()
            If f Is Nothing OrElse l Is Nothing Then Return False
            If f Is l AndAlso f.IsStringToken Then Return True
            If HasTopLevelAddition(f, l) Then Return False
            Dim tc As LogicalLineTokenCollection = f.LogicalLineTokenCollection
            If tc Is Nothing Then Return False
            Return New TokenCollection(tc, f.LogicalLineIndex, l.LogicalLineIndex).TypeToTargetType(True) = TargetStringType
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
