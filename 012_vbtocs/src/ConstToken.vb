''' <summary>
''' "Const" of a constant declaration.
''' </summary>
Public NotInheritable Class ConstToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConstToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keyword gives the Visual Basic spelling, and ToTargetLanguage below gives the C# one; the
    ''' two differ only in case.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Const"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "const"
    End Function

End Class
