''' <summary>
''' The type keyword SByte.
''' </summary>
Public NotInheritable Class SByteTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets code holding a general token recognise SByte through this virtual check instead of a
    ''' TypeOf test.
    ''' </summary>
    Public Overrides Function IsSByteTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "SByte"
        End Get
    End Property

    ''' <summary>
    ''' Maps the keyword to the definition ExternalType.InstanceFor gives for System.SByte, the
    ''' framework type it names.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(SByte))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Inside a cast's type argument the keyword writes no text; anywhere else it becomes the
        ' C# keyword sbyte.
        If IsInCastTypeArgument() Then Return ""
        Return "sbyte"
    End Function

End Class
