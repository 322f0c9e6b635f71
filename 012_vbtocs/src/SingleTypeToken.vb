''' <summary>
''' The type keyword Single.
''' </summary>
Public NotInheritable Class SingleTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSingleTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Single"
        End Get
    End Property

    ''' <summary>
    ''' Maps the keyword to the definition ExternalType.InstanceFor gives for System.Single, the
    ''' framework type the keyword names.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Single))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Single is the 32-bit floating-point type, which C# calls float; inside a cast's type
        ' argument nothing is written.
        If IsInCastTypeArgument() Then Return ""
        Return "float"
    End Function

End Class
