''' <summary>
''' A Boolean literal, True or False.
''' </summary>
Public MustInherit Class BooleanValueToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsBooleanValueToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' This lower-cases whatever Keyword the subclass returns, so True and False become C#'s true
    ''' and false.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return Keyword.ToLower
    End Function

End Class
