''' <summary>
''' The type keyword UShort.
''' </summary>
Public NotInheritable Class UShortTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsUShortTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "UShort"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' The .NET UShort, which is System.UInt16, is wrapped by ExternalType so that it can serve
        ' as an identifier definition.
        Return ExternalType.InstanceFor(GetType(UShort))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' When the token is a cast's type argument it writes nothing, and the cast's comma text
        ' writes the type.
        If IsInCastTypeArgument() Then Return ""
        ' C#'s keyword for the 16-bit unsigned integer.
        Return "ushort"
    End Function

End Class
