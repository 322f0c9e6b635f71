''' <summary>
''' ")".
''' </summary>
Public NotInheritable Class RightParenToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsRightParenToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return ")"
        End Get
    End Property

    ''' <summary>
    ''' The checks run in order, and the first one that fits the construct opened by the matching
    ''' "(" decides the closing text.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim lp As LeftParenToken = MatchingLeftParenToken()
        ' The parenthesis that closes a cast always closes it.
        If lp IsNot Nothing Then
            Dim k As Token = lp.PrevLogicalToken
            If k IsNot Nothing AndAlso k.IsConversionFunctionToken AndAlso CType(k, ConversionFunctionToken).IsCast Then Return ")"
        End If
        ' Inside a cast's type argument, the ")" writes nothing.
        If IsInCastTypeArgument() Then Return ""
        If lp IsNot Nothing Then
            Dim k As Token = lp.PrevLogicalToken
            ' A ")" that closes an If operator call writes "))" rather than ")".
            If k IsNot Nothing AndAlso k.IsIfToken AndAlso CType(k, IfToken).IsOperator Then Return "))"
            ' The parameter list of a lambda: "(x) =>".
            If k IsNot Nothing AndAlso ((k.IsFunctionToken AndAlso CType(k, FunctionToken).IsLambda) OrElse (k.IsSubToken AndAlso CType(k, SubToken).IsLambda)) Then Return ") =>"
        End If
        ' An array bound is an upper bound, so " + 1" is added before the "]" to turn it into a C#
        ' length, as ReDimLine's UpperBoundToLength does.
        If lp IsNot Nothing AndAlso lp.IsArrayBound() Then Return " + 1]"
        ' Empty parentheses after a property write nothing.
        If lp IsNot Nothing AndAlso lp.IsEmptyPropertyParens() Then Return ""
        If lp IsNot Nothing AndAlso lp.NamedDefaultProperty() IsNot Nothing Then Return "]"
        If lp IsNot Nothing AndAlso lp.IsArrayTypeSuffix() Then Return "]"
        ' A generic "(Of T)" list closes with ">".
        If lp IsNot Nothing AndAlso lp.IsGenericList() Then Return ">"
        If lp IsNot Nothing AndAlso lp.IsIndexer() Then Return "]"
        Return ")"
    End Function

    ''' <summary>
    ''' The "(" this parenthesis closes; Nothing when the line lacks it.
    ''' </summary>
    Public Function MatchingLeftParenToken() As LeftParenToken
        ' Walks backwards, counting the inner ")" it passes. In "f(g(x))" the last ")" skips past
        ' "g(x)" and returns the "(" after f.
        Dim depth As Integer = 0
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Return CType(t, LeftParenToken)
                depth -= 1
            End If
            t = t.PrevLogicalToken
        End While
        ' The result is Nothing when the walk runs out of tokens before depth returns to an
        ' unmatched "(".
        Return Nothing
    End Function

End Class
