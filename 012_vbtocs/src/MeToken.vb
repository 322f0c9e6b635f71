''' <summary>
''' "Me", the current instance (this in C#).
''' </summary>
Public NotInheritable Class MeToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsMeToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keyword gives the VB spelling, while ToTargetLanguage below gives TargetMeKeyword instead.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Me"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The qualifier argument is ignored, so every call returns TargetMeKeyword.
        Return TargetMeKeyword
    End Function

End Class
