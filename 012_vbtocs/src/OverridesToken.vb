''' <summary>
''' Modifier "Overrides" (override in C#).
''' </summary>
Public NotInheritable Class OverridesToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOverridesToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Overrides"
        End Get
    End Property

    ''' <summary>
    ''' The keyword comes from TargetOverridesKeyword rather than a fixed string, so it is not
    ''' spelled out in this class.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return TargetOverridesKeyword
    End Function

End Class
