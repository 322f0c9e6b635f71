''' <summary>
''' Modifier "Partial".
''' </summary>
Public NotInheritable Class PartialToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsPartialToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Partial"
        End Get
    End Property

    ''' <summary>
    ''' The word is the same in C#, only lowercase, and keeps its place among the other modifiers.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "partial"
    End Function

End Class
