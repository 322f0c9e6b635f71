''' <summary>
''' An arithmetic operator: + - * / \ ^ Mod. Most are written the same in C#.
''' </summary>
Public MustInherit Class MathematicalOperatorToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsMathematicalOperatorToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Addition and subtraction rank 6 on the Visual Basic scale (exponentiation 1, multiplication
    ''' and division 3, integer division 4, Mod 5).
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Return 6
    End Function

End Class
