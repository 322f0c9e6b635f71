''' <summary>
''' "Do" of a Do loop.
''' </summary>
Public NotInheritable Class DoToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDoToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Do"
        End Get
    End Property

    ''' <summary>
    ''' This token writes only "do". DoLine.ToTargetLanguage builds the loop head itself and returns
    ''' either "do" or "while (c)".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "do"
    End Function

End Class
