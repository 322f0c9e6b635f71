''' <summary>
''' "Ascending" of a query ordering.
''' </summary>
Public NotInheritable Class AscendingToken
    Inherits KeywordToken

    ''' <summary>
    ''' The VB keyword is kept in Keyword, while the C# text comes from ToTargetLanguage.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAscendingToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Ascending"
        End Get
    End Property

    ''' <summary>
    ''' C# query syntax uses the same ordering word, only in lower case.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "ascending"
    End Function

End Class
