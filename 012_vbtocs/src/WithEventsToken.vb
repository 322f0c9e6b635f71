''' <summary>
''' Modifier "WithEvents" of a field whose events Handles clauses hook.
''' </summary>
Public NotInheritable Class WithEventsToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWithEventsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "WithEvents"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
