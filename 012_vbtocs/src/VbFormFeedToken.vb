''' <summary>
''' The Visual Basic constant vbFormFeed, written as the literal \f in C#.
''' </summary>
Public NotInheritable Class VbFormFeedToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbFormFeedToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbFormFeed"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return """\f"""
    End Function

End Class
