''' <summary>
''' The Visual Basic constant vbLf, written as the literal \n in C#.
''' </summary>
Public NotInheritable Class VbLfToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbLfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbLf"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\n"""
    End Function

End Class
