''' <summary>
''' "To" of a For loop, a Case range or an array bound.
''' </summary>
Public NotInheritable Class ToToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsToToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "To"
        End Get
    End Property

End Class
