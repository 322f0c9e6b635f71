''' <summary>
''' "ReDim", resizing an array.
''' </summary>
Public NotInheritable Class ReDimToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsReDimToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' There is no ToTargetLanguage override here, so how the keyword alone is written is left to
    ''' KeywordToken.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ReDim"
        End Get
    End Property

End Class
