''' <summary>
''' The type keyword Object.
''' </summary>
Public NotInheritable Class ObjectTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsObjectTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Object"
        End Get
    End Property

    ''' <summary>
    ''' Resolves to the ExternalType for System.Object, so members and value-type checks on an
    ''' Object-typed value use the framework type.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Object))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument nothing is written, leaving that text to the surrounding
        ' code; elsewhere the C# name is TargetObjectClass.
        If IsInCastTypeArgument() Then Return ""
        Return TargetObjectClass
    End Function

End Class
