''' <summary>
''' "Compare" of Option Compare.
''' </summary>
Public NotInheritable Class CompareToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCompareToken() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Gives only the Visual Basic spelling; this class defines no C# text, so whatever the
    ''' inherited ToTargetLanguage yields is written.
    ''' </summary>
    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Compare"
        End Get
    End Property

End Class
