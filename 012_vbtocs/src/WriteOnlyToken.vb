''' <summary>
''' Modifier "WriteOnly" of a property; C# simply leaves out the getter.
''' </summary>
Public NotInheritable Class WriteOnlyToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWriteOnlyToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "WriteOnly"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
