''' <summary>
''' The type keyword String.
''' </summary>
Public NotInheritable Class StringTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStringTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "String"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' Maps the keyword to the definition ExternalType.InstanceFor gives for System.String, the
        ' framework type String names.
        Return ExternalType.InstanceFor(GetType(String))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Unlike Short or Single, which return a fixed C# name, this returns TargetStringType;
        ' inside a cast's type argument nothing is written.
        If IsInCastTypeArgument() Then Return ""
        Return TargetStringType
    End Function

End Class
