''' <summary>
''' "If" of an If statement, or the If() operator: If(c, a, b) is written ((c) ? (a) : (b)) and
''' If(a, b) ((a) ?? (b)).
''' </summary>
Public NotInheritable Class IfToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsIfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "If"
        End Get
    End Property

    ''' <summary>
    ''' True for the If() operator: "If(" inside an expression, not at the start of a statement.
    ''' </summary>
    Public Function IsOperator() As Boolean
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsLeftParenToken Then Return False
        Dim p As Token = PrevLogicalToken()
        If p Is Nothing Then Return False
        If p.IsElseToken OrElse p.IsEndToken Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The number of arguments of the If() operator (2 or 3).
    ''' </summary>
    Public Function OperatorArgumentCount() As Integer
        Dim lp As LeftParenToken = CType(NextLogicalToken(), LeftParenToken)
        Dim n As Integer = 1
        Dim depth As Integer = 0
        Dim t As Token = lp.NextLogicalToken
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsCommaToken Then
                n += 1
            End If
            t = t.NextLogicalToken
        End While
        Return n
    End Function

    ''' <summary>
    ''' What the n-th (1-based) top-level comma of the operator writes.
    ''' </summary>
    Public Function CommaText(ByVal n As Integer) As String
        If OperatorArgumentCount() = 2 Then Return ") ?? ("
        If n = 1 Then Return ") ? ("
        Return ") : ("
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsOperator() Then Return "("
        Return "if"
    End Function

End Class
