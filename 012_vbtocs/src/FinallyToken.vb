''' <summary>
''' "Finally" of a Try block.
''' </summary>
Public NotInheritable Class FinallyToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Callers recognise the token by this test instead of by its text.
    ''' </summary>
    Public Overrides Function IsFinallyToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Finally"
        End Get
    End Property

    ''' <summary>
    ''' C# spells the keyword in lower case; Keyword keeps the VB spelling, so the two differ only
    ''' in case.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "finally"
    End Function

End Class
