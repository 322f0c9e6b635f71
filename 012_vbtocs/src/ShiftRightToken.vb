''' <summary>
''' "&gt;&gt;", shift right.
''' </summary>
Public NotInheritable Class ShiftRightToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsShiftRightToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return ">>"
        End Get
    End Property

    ''' <summary>
    ''' Returns 8, matching ShiftLeftToken, whereas SubtractionToken gives 6 for a binary minus and
    ''' 2 for a negation.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Return 8
    End Function

End Class
