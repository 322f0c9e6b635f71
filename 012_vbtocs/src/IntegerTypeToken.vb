''' <summary>
''' The type keyword Integer.
''' </summary>
Public NotInheritable Class IntegerTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsIntegerTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Integer"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' The keyword resolves to the framework Integer, System.Int32, through ExternalType, so
        ' its members are looked up there.
        Return ExternalType.InstanceFor(GetType(Integer))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' As in KeywordToken, a cast's type argument writes nothing; everywhere else Integer
        ' becomes int.
        If IsInCastTypeArgument() Then Return ""
        Return "int"
    End Function

End Class
