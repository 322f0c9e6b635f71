''' <summary>
''' "Resume" of a Resume statement.
''' </summary>
Public NotInheritable Class ResumeToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsResumeToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' There is no ToTargetLanguage override here; ResumeLine decides what a Resume statement
    ''' becomes.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Resume"
        End Get
    End Property

End Class
