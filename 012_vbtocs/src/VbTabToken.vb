''' <summary>
''' The Visual Basic constant vbTab, written as the literal \t in C#.
''' </summary>
Public NotInheritable Class VbTabToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbTabToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbTab"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\t"""
    End Function

End Class
