''' <summary>
''' The type keyword Decimal.
''' </summary>
Public NotInheritable Class DecimalTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDecimalTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Decimal"
        End Get
    End Property

    ''' <summary>
    ''' Decimal resolves to the .NET System.Decimal type.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Decimal))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' In a cast's type argument this writes nothing; elsewhere it writes the C# keyword
        ' decimal, which names the same type.
        If IsInCastTypeArgument() Then Return ""
        Return "decimal"
    End Function

End Class
