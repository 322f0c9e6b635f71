''' <summary>
''' "Static" of a routine-local variable that keeps its value between calls.
''' </summary>
Public NotInheritable Class StaticToken
    Inherits ModifierToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsStaticToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Static"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "static"
    End Function

End Class
