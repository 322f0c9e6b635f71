''' <summary>
''' "Or": bitwise on numbers, a non-short-circuit logical or on Booleans.
''' </summary>
Public NotInheritable Class OrToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOrToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Or"
        End Get
    End Property

    Public Overrides Function OperatorPrecedence() As Integer
        Return 12
    End Function

    ''' <summary>
    ''' Bitwise operands give |. On Booleans, | keeps the Visual Basic rule that both sides are
    ''' evaluated, unless short-circuit conversion is on.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If LogicalLine() IsNot Nothing AndAlso LogicalLine.IsOperatorLine Then Return "|"
        If IsBitwiseOperator() Then Return "|"
        If ApplicationSettings.ConvertToShortCircuitBoolean Then Return "||"
        Return "|"
    End Function

End Class
