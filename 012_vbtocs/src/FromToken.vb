''' <summary>
''' "From" of a collection initializer, New List(Of Integer) From {1, 2} (C# writes the braces
''' alone), or of a query, From x In list ... (from in C#).
''' </summary>
Public NotInheritable Class FromToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsFromToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "From"
        End Get
    End Property

    ''' <summary>
    ''' True for the From that starts a query.
    ''' </summary>
    Public Function IsQuery() As Boolean
        Dim n As Token = NextLogicalToken()
        Return n IsNot Nothing AndAlso Not n.IsArrayStartToken
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsQuery() Then Return "from"
        Return ""
    End Function

End Class
