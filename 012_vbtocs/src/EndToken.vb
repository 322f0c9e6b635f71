''' <summary>
''' "End", closing a block (End If, End Sub, ...) or, alone, ending the program.
''' </summary>
Public NotInheritable Class EndToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsEndToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "End"
        End Get
    End Property

End Class
