''' <summary>
''' "Each" of a For Each loop.
''' </summary>
Public NotInheritable Class EachToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsEachToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Each"
        End Get
    End Property

    ''' <summary>
    ''' Keyword keeps the VB spelling, and ToTargetLanguage gives the same word in lowercase.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "each"
    End Function

End Class
