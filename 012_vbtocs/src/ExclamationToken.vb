''' <summary>
''' "!" of a dictionary member access (x!key).
''' </summary>
Public NotInheritable Class ExclamationToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsExclamationToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "!"
        End Get
    End Property

End Class
