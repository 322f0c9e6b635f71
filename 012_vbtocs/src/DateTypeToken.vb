''' <summary>
''' The type keyword Date.
''' </summary>
Public NotInheritable Class DateTypeToken
    Inherits VBVariableTypeToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDateTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Date"
        End Get
    End Property

    ''' <summary>
    ''' Date resolves to the .NET DateTime type, which Date is an alias for.
    ''' </summary>
    Public Overrides Function Type() As IIdentifierDefinition
        Return ExternalType.InstanceFor(GetType(Date))
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' In the type argument of a cast this writes nothing; everywhere else Date is written as
        ' DateTime.
        If IsInCastTypeArgument() Then Return ""
        Return "DateTime"
    End Function

End Class
