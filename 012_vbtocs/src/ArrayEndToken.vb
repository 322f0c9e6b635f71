''' <summary>
''' "}" closing an array or collection initializer.
''' </summary>
Public NotInheritable Class ArrayEndToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsArrayEndToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "}"
        End Get
    End Property

End Class
