''' <summary>
''' The type keyword ULong.
''' </summary>
Public NotInheritable Class ULongTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsULongTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ULong"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' The .NET ULong, which is System.UInt64, is wrapped by ExternalType so that it can serve
        ' as an identifier definition.
        Return ExternalType.InstanceFor(GetType(ULong))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument nothing is written here; the cast's comma text writes the
        ' type.
        If IsInCastTypeArgument() Then Return ""
        ' C#'s keyword for the 64-bit unsigned integer.
        Return "ulong"
    End Function

End Class
