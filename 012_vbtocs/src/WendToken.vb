''' <summary>
''' "Wend", the old end of a While loop.
''' </summary>
Public NotInheritable Class WendToken
    Inherits KeywordToken

    ''' <summary>
    ''' Wend is only the end marker of a While loop. ToTargetLanguage below returns an empty string,
    ''' so the keyword adds nothing to the C# output.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsWendToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Wend"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
