''' <summary>
''' "/", floating-point division. Between two integral operands C# would divide integers, so the
''' right operand is then made a double.
''' </summary>
Public NotInheritable Class DivisionToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDivisionToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "/"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 3
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If VBOperationKind() = TargetObjectClass Then Return ","
        If IsIntegral(LeftOperandType()) AndAlso IsIntegral(RightOperandType()) Then Return "/ (double)"
        Return "/"
    End Function

End Class
