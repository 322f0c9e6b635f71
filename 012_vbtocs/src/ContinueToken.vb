''' <summary>
''' "Continue" of Continue For/Do/While.
''' </summary>
Public NotInheritable Class ContinueToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsContinueToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Continue"
        End Get
    End Property

    ''' <summary>
    ''' Only the keyword is written; the loop kind after it (For, Do, While) is left out, because C#
    ''' continue names no loop.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "continue"
    End Function

End Class
