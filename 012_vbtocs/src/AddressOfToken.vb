''' <summary>
''' "AddressOf"; C# names the method alone.
''' </summary>
Public NotInheritable Class AddressOfToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' True for this token type, so other code can find AddressOf ahead of a method name.
    ''' </summary>
    Public Overrides Function IsAddressOfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "AddressOf"
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string for any qualifier, so the keyword drops out and only the tokens
    ''' after it reach the output.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
