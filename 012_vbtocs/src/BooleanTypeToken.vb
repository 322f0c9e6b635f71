''' <summary>
''' The type keyword Boolean.
''' </summary>
Public NotInheritable Class BooleanTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsBooleanTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Boolean"
        End Get
    End Property

    ''' <summary>
    ''' This resolves the keyword to the framework type System.Boolean through ExternalType, not to
    ''' a declaration in the converted code.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Boolean))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument the keyword writes nothing; elsewhere TargetBooleanType
        ' supplies the C# type name.
        If IsInCastTypeArgument() Then Return ""
        Return TargetBooleanType
    End Function

End Class
