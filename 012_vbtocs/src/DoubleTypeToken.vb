''' <summary>
''' The type keyword Double.
''' </summary>
Public NotInheritable Class DoubleTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDoubleTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Double"
        End Get
    End Property

    ''' <summary>
    ''' Type resolves to the .NET Double type so that operand-type checks, such as the integral test
    ''' in division, can see it.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Double))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument the cast token writes the type itself (for example
        ' DirectCast's "((T)"), so this token writes nothing there to avoid a duplicate.
        If IsInCastTypeArgument() Then Return ""
        Return "double"
    End Function

End Class
