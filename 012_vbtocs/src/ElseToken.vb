''' <summary>
''' "Else" of an If or Case Else.
''' </summary>
Public NotInheritable Class ElseToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsElseToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Else"
        End Get
    End Property

    ''' <summary>
    ''' Writes the lowercase keyword. A whole Else line is written by ElseLine, which also adds the
    ''' brace that closes the block before it.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "else"
    End Function

End Class
