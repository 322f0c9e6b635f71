''' <summary>
''' The type keyword Byte.
''' </summary>
Public NotInheritable Class ByteTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsByteTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Byte"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' This resolves to System.Byte through ExternalType; VB Byte and C# byte are both unsigned
        ' 8-bit, so the type maps directly.
        Return ExternalType.InstanceFor(GetType(Byte))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' This writes nothing inside a cast's type argument; elsewhere TargetByteType supplies the
        ' C# name.
        If IsInCastTypeArgument() Then Return ""
        Return TargetByteType
    End Function

End Class
