''' <summary>
''' The type keyword Short.
''' </summary>
Public NotInheritable Class ShortTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsShortTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Short"
        End Get
    End Property

    ''' <summary>
    ''' Maps the keyword to the definition ExternalType.InstanceFor gives for System.Int16, the
    ''' framework type Short names.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Short))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument the keyword writes no text; anywhere else it becomes the
        ' C# keyword short.
        If IsInCastTypeArgument() Then Return ""
        Return "short"
    End Function

End Class
