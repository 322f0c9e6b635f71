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

End Class
