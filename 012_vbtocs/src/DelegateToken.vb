''' <summary>
''' "Delegate" of a delegate declaration.
''' </summary>
Public NotInheritable Class DelegateToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDelegateToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Delegate"
        End Get
    End Property

    ''' <summary>
    ''' Keyword keeps the VB spelling; the C# text is the same word in lowercase.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "delegate"
    End Function

End Class
