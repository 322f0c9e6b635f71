''' <summary>
''' "Descending" of a query ordering.
''' </summary>
Public NotInheritable Class DescendingToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDescendingToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Descending"
        End Get
    End Property

    ''' <summary>
    ''' C# query syntax spells the ordering keyword in lowercase, while Keyword keeps the VB form
    ''' "Descending".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "descending"
    End Function

End Class
