''' <summary>
''' "Error" of On Error or of an Error statement.
''' </summary>
Public NotInheritable Class ErrorToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsErrorToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Error"
        End Get
    End Property

End Class
