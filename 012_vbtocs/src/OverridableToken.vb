''' <summary>
''' Modifier "Overridable" (virtual in C#).
''' </summary>
Public NotInheritable Class OverridableToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOverridableToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Overridable"
        End Get
    End Property

    ''' <summary>
    ''' The keyword comes from TargetOverridableKeyword rather than a fixed string, so it is not
    ''' spelled out in this class.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return TargetOverridableKeyword
    End Function

End Class
