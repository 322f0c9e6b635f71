''' <summary>
''' "OrElse", the short-circuit logical or.
''' </summary>
Public NotInheritable Class OrElseToken
    Inherits LogicalToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOrElseToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "OrElse"
        End Get
    End Property

    ''' <summary>
    ''' || short-circuits as OrElse does: the right side is not evaluated when the left side is
    ''' true.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "||"
    End Function

    ''' <summary>
    ''' 12 is the same precedence OrToken gives Or.
    ''' </summary>
    Public Overrides Function OperatorPrecedence() As Integer
        Return 12
    End Function

    ''' <summary>
    ''' Always logical, unlike Or, which OrToken writes as | when its operands are bitwise.
    ''' </summary>
    Public Overrides Function IsBitwiseOperator() As Boolean
        Return False
    End Function

End Class
