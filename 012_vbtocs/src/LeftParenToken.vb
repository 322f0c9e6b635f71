''' <summary>
''' "(".
''' </summary>
Public NotInheritable Class LeftParenToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLeftParenToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "("
        End Get
    End Property

    ''' <summary>
    ''' The ")" that closes this parenthesis in the same line; Nothing when the line lacks it.
    ''' </summary>
    Public Function MatchingRightParenToken() As RightParenToken
        Dim depth As Integer = 0
        Dim t As Token = NextLogicalToken()
        While t IsNot Nothing
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                If depth = 0 Then Return CType(t, RightParenToken)
                depth -= 1
            End If
            t = t.NextLogicalToken
        End While
        Return Nothing
    End Function

End Class
