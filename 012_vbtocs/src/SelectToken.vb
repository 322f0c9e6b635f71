''' <summary>
''' "Select" of Select Case (switch in C#), or the select clause of a query.
''' </summary>
Public NotInheritable Class SelectToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSelectToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Select"
        End Get
    End Property

    ''' <summary>
    ''' True when a query (From ... In) comes before this Select in the line.
    ''' </summary>
    Public Function IsQueryClause() As Boolean
        Dim t As Token = PrevLogicalToken()
        While t IsNot Nothing
            If t.IsFromToken AndAlso CType(t, FromToken).IsQuery Then Return True
            t = t.PrevLogicalToken
        End While
        Return False
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsQueryClause() Then Return "select"
        Return "switch"
    End Function

End Class
