''' <summary>
''' "RemoveHandler", unhooking an event (-= in C#).
''' </summary>
Public NotInheritable Class RemoveHandlerToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsRemoveHandlerToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' There is no ToTargetLanguage override here, so this keyword's own C# text comes from
    ''' KeywordToken.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "RemoveHandler"
        End Get
    End Property

End Class
