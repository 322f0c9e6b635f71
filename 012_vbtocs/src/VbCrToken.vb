''' <summary>
''' The Visual Basic constant vbCr, written as the literal \r in C#.
''' </summary>
Public NotInheritable Class VbCrToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbCrToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbCr"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\r"""
    End Function

End Class
