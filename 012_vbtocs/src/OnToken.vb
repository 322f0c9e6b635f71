''' <summary>
''' "On" of On Error or of Option ... On.
''' </summary>
Public NotInheritable Class OnToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOnToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "On"
        End Get
    End Property

End Class
