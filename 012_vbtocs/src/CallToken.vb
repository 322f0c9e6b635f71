''' <summary>
''' "Call" before a routine call; C# just calls.
''' </summary>
Public NotInheritable Class CallToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCallToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Call"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' C# has no Call keyword, so this writes nothing; CallLine.ToTargetLanguage also starts
        ' the callee after a leading CALL word.
        Return ""
    End Function

End Class
