''' <summary>
''' "IsNot": reference inequality (!=), or the negated type test of TypeOf x IsNot T, written
''' !(x is T).
''' </summary>
Public NotInheritable Class IsNotToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsIsNotToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "IsNot"
        End Get
    End Property

    ''' <summary>
    ''' The TypeOf this IsNot tests for; Nothing for a reference comparison.
    ''' </summary>
    Public Function TypeOfTest() As TypeOfToken
        Dim t As Token = PrevLogicalToken()
        Dim depth As Integer = 0
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsTypeOfToken Then
                Return CType(t, TypeOfToken)
            ElseIf depth = 0 AndAlso (t.IsLogicalOperator OrElse t.IsComparisonOperator OrElse t.IsCommaToken) Then
                Exit While
            End If
            t = t.PrevLogicalToken
        End While
        Return Nothing
    End Function

    Public Overrides Function PlainTargetText() As String
        If TypeOfTest() IsNot Nothing Then Return TargetIs
        Return "!="
    End Function

End Class
