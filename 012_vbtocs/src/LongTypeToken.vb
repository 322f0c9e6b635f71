''' <summary>
''' The type keyword Long.
''' </summary>
Public NotInheritable Class LongTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsLongTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Long"
        End Get
    End Property

    Public Overrides Function Type() As IIdentifierDefinition
        ' The definition for System.Int64, which is what Long is in Visual Basic.
        Return ExternalType.InstanceFor(GetType(Long))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast type argument the keyword writes nothing; elsewhere it becomes C# long,
        ' which is also a 64-bit integer.
        If IsInCastTypeArgument() Then Return ""
        Return "long"
    End Function

End Class
