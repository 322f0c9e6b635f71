''' <summary>
''' "AddHandler", hooking an event (+= in C#).
''' </summary>
Public NotInheritable Class AddHandlerToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' True for this token type, so callers can find an AddHandler keyword through the Token query
    ''' methods.
    ''' </summary>
    Public Overrides Function IsAddHandlerToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The keyword as spelled in VB.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "AddHandler"
        End Get
    End Property

End Class
