''' <summary>
''' "TypeOf" of TypeOf x Is T, written x is T in C#. After Not the test is put in parentheses,
''' !(x is T), since C# ! would bind to x alone.
''' </summary>
Public NotInheritable Class TypeOfToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsTypeOfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "TypeOf"
        End Get
    End Property

    Public Function IsNegated() As Boolean
        Dim p As Token = PrevLogicalToken()
        Return p IsNot Nothing AndAlso p.IsNotToken
    End Function

    ''' <summary>
    ''' The last token of the type tested, e.g. T in TypeOf x Is T; Nothing when the line has no
    ''' Is for it.
    ''' </summary>
    Public Function LastTypeToken() As Token
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return Nothing
                depth -= 1
            ElseIf depth = 0 AndAlso (t.IsIsToken OrElse t.IsIsNotToken) Then
                Exit While
            End If
            t = t.NextLogicalToken
        End While
        If t Is Nothing Then Return Nothing
        Dim last As Token = Nothing
        depth = 0
        t = t.NextLogicalToken
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso (t.IsCommaToken OrElse t.IsLogicalToken OrElse t.IsComparisonOperator OrElse t.IsThenToken) Then
                Exit While
            End If
            last = t
            t = t.NextLogicalToken
        End While
        Return last
    End Function

    ''' <summary>
    ''' True for TypeOf x IsNot T.
    ''' </summary>
    Public Function IsIsNot() As Boolean
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return False
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsIsToken Then
                Return False
            ElseIf depth = 0 AndAlso t.IsIsNotToken Then
                Return True
            End If
            t = t.NextLogicalToken
        End While
        Return False
    End Function

    ''' <summary>
    ''' True when the test is written in parentheses: after Not, or for IsNot.
    ''' </summary>
    Public Function NeedsParentheses() As Boolean
        Return (IsNegated() OrElse IsIsNot()) AndAlso LastTypeToken() IsNot Nothing
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Not NeedsParentheses() Then Return ""
        If IsIsNot() Then Return "!("
        Return "("
    End Function

End Class
