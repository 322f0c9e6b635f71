''' <summary>
''' The Visual Basic constant vbNullChar, written as the literal \0 in C#.
''' </summary>
Public NotInheritable Class VbNullCharToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbNullCharToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbNullChar"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\0"""
    End Function

End Class
