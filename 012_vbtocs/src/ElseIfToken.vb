''' <summary>
''' "ElseIf" of an If block.
''' </summary>
Public NotInheritable Class ElseIfToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsElseIfToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "ElseIf"
        End Get
    End Property

    ''' <summary>
    ''' C# has no single keyword for ElseIf, so the two words "else if" are written.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "else if"
    End Function

End Class
