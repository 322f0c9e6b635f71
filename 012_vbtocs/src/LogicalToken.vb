''' <summary>
''' And, AndAlso, Or, OrElse, Xor and Not. The non-short-circuit ones are bitwise when an operand
''' is an integral number or an enumeration, and logical on Booleans.
''' </summary>
Public MustInherit Class LogicalToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLogicalToken() As Boolean
        Return True
    End Function

    Public Overrides Function IsLogicalOperator() As Boolean
        Return Not IsBitwiseOperator()
    End Function

    ''' <summary>
    ''' True when the operand before or after the operator is integral: an integer literal, or an
    ''' identifier whose type is an integral type or an enumeration.
    ''' </summary>
    Public Overrides Function IsBitwiseOperator() As Boolean
        Return IsIntegralOperand(PrevLogicalToken()) OrElse IsIntegralOperand(NextLogicalToken())
    End Function

    Protected Shared Function IsIntegralOperand(ByVal t As Token) As Boolean
        Try
            If t Is Nothing Then Return False
            If t.IsIntegerToken Then Return True
            If Not t.IsIdentifierReferenceToken Then Return False
            Dim idr As IdentifierReferenceToken = CType(t, IdentifierReferenceToken)
            Dim def As IIdentifierDefinition = idr.Definition
            If def Is Nothing Then Return False
            Dim tp As IIdentifierDefinition = def.Type
            If tp Is Nothing Then Return False
            If tp.IsEnum Then Return True
            Select Case tp.ToTargetLanguage("")
                Case "int", "long", "short", "byte", "sbyte", "uint", "ulong", "ushort",
                     "System.Int32", "System.Int64", "System.Int16", "System.Byte", "System.SByte",
                     "System.UInt32", "System.UInt64", "System.UInt16"
                    Return True
            End Select
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
