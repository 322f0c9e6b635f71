''' <summary>
''' The type keyword UInteger.
''' </summary>
Public NotInheritable Class UIntegerTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsUIntegerTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "UInteger"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' The .NET UInteger, which is System.UInt32, is wrapped by ExternalType so that it can
        ' stand where a declared definition is expected.
        Return ExternalType.InstanceFor(GetType(UInteger))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument this token writes nothing, because the cast's comma text
        ' writes the type instead.
        If IsInCastTypeArgument() Then Return ""
        ' C#'s keyword for the 32-bit unsigned integer.
        Return "uint"
    End Function

End Class
