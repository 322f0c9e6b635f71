''' <summary>
''' Token for "^", written as a comma separating the two operands when converted to a power call, or
''' kept as "^" otherwise.
''' </summary>
Public NotInheritable Class ExponentiationToken
    Inherits MathematicalOperatorToken

    Public Sub New()
    End Sub

    Public Overrides Function IsExponentiationToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "^"
        End Get
    End Property

    ''' <summary>
    ''' Keeps "^" after another operator keyword, or when the left operand is a variable whose
    ''' type's class declares a "^" identifier; any failure resolving that chain is ignored and
    ''' conversion goes ahead.
    ''' </summary>
    Public Function ConvertToMathPow() As Boolean
        If PrevLogicalToken() IsNot Nothing AndAlso _
           PrevLogicalToken.IsOperatorKeywordToken Then Return False
        Try

            If CType(CType(CType(PrevLogicalToken(), IdentifierReferenceToken).Definition, VariableConstantDefinition).Type, TypeNameToken).
                    Definition.LogicalLine.ContainingClassLine.Identifiers.ContainsIdentifier("^") Then Return False
        Catch ex As Exception
        End Try

        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        If ConvertToMathPow() Then Return ","
        Return "^"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 1
    End Function
End Class
