''' <summary>
''' Modifier "Shared" (static in C#).
''' </summary>
Public NotInheritable Class SharedToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSharedToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Shared"
        End Get
    End Property

    ''' <summary>
    ''' A Shared member belongs to the type and not to an instance, which C# spells static, so the
    ''' modifier is written as static.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "static"
    End Function

End Class
