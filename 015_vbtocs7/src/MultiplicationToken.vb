''' <summary>
''' Operator token for *, with a precedence of 3 exposed through OperatorPrecedence for expression
''' handling to use.
''' </summary>
Public NotInheritable Class MultiplicationToken
    Inherits MathematicalOperatorToken


    Public Overrides Function IsMultiplicationToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "*"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 3
    End Function

#End Region
End Class
