''' <summary>
''' "Order" of "Order By" in a query, orderby in C#.
''' </summary>
Public NotInheritable Class OrderToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOrderToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Order"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "orderby"
    End Function

End Class
