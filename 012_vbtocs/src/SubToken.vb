''' <summary>
''' "Sub" of a Sub statement (a routine returning nothing, void in C#).
''' </summary>
Public NotInheritable Class SubToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSubToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Sub"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "void"
    End Function

End Class
