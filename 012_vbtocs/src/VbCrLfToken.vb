''' <summary>
''' The Visual Basic constant vbCrLf, written as the literal \r\n in C#.
''' </summary>
Public NotInheritable Class VbCrLfToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbCrLfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbCrLf"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\r\n"""
    End Function

End Class
