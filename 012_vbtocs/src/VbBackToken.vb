''' <summary>
''' The Visual Basic constant vbBack, written as the literal \b in C#.
''' </summary>
Public NotInheritable Class VbBackToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbBackToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbBack"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\b"""
    End Function

End Class
