''' <summary>
''' ".", a member access not joined to a name (e.g. after a closing parenthesis).
''' </summary>
Public NotInheritable Class PeriodToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsPeriodToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "."
        End Get
    End Property

End Class
