''' <summary>
''' "Is": reference equality (==), or the "is" of TypeOf x Is T.
''' </summary>
Public NotInheritable Class IsToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsIsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Is"
        End Get
    End Property

    ''' <summary>
    ''' In "TypeOf x Is T" the test is a type test (is); elsewhere Is compares references (==).
    ''' </summary>
    Public Overrides Function PlainTargetText() As String
        Dim t As Token = PrevLogicalToken()
        Dim depth As Integer = 0
        While t IsNot Nothing
            If t.IsRightParenToken Then
                depth += 1
            ElseIf t.IsLeftParenToken Then
                If depth = 0 Then Exit While
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsTypeOfToken Then
                Return TargetIs
            ElseIf depth = 0 AndAlso (t.IsLogicalOperator OrElse t.IsComparisonOperator OrElse t.IsCommaToken) Then
                Exit While
            End If
            t = t.PrevLogicalToken
        End While
        Return TargetEquals
    End Function

End Class
