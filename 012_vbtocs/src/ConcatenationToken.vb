''' <summary>
''' "&amp;", string concatenation, written + in C#. When neither operand is known to be a
''' string, + would add numbers, so an empty string is put between them ("1 &amp; 2" is
''' 1 + "" + 2, "12").
''' </summary>
Public NotInheritable Class ConcatenationToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConcatenationToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "&"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 7
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsNonString(LeftOperandType()) AndAlso IsNonString(RightOperandType()) Then Return "+ """" +"
        Return "+"
    End Function

    ''' <summary>
    ''' True for a type C# would add rather than join: numbers, char and bool.
    ''' </summary>
    Private Shared Function IsNonString(ByVal targetType As String) As Boolean
        If IsIntegral(targetType) Then Return True
        Select Case targetType
            Case "double", "float", "decimal", "char", "bool"
                Return True
        End Select
        Return False
    End Function

End Class
