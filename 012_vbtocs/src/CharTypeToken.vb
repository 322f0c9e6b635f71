''' <summary>
''' The type keyword Char.
''' </summary>
Public NotInheritable Class CharTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCharTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Char"
        End Get
    End Property

    ''' <summary>
    ''' Resolves to System.Char, so identifiers declared As Char get its members.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Char))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' In a cast's type argument the conversion token writes the type from the argument's text,
        ' so the keyword itself writes nothing there.
        If IsInCastTypeArgument() Then Return ""
        Return "char"
    End Function

End Class
