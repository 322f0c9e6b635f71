''' <summary>
''' Modifier "Shadows" (new in C#).
''' </summary>
Public NotInheritable Class ShadowsToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsShadowsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Shadows"
        End Get
    End Property

    ''' <summary>
    ''' Visual Basic Shadows hides an inherited member, and C# marks member hiding with the modifier
    ''' new, so new is the text written.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "new"
    End Function

End Class
