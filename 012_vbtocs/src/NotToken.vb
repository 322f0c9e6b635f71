''' <summary>
''' "Not": bitwise complement on numbers, logical negation on Booleans.
''' </summary>
Public NotInheritable Class NotToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNotToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Not"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 10
    End Function

    ''' <summary>
    ''' Not has a single operand, the one after it: an integral one gives the complement ~.
    ''' </summary>
    Public Overrides Function IsBitwiseOperator() As Boolean
        Return IsIntegralOperand(NextLogicalToken())
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsBitwiseOperator() Then Return "~"
        Return "!"
    End Function

End Class
