''' <summary>
''' "Case" of a Select Case block.
''' </summary>
Public NotInheritable Class CaseToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCaseToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Case"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Only the bare keyword; CaseLine.ToTargetLanguage writes whole labels itself, one "case
        ' v:" per clause and "default:" for Case Else.
        Return "case"
    End Function

End Class
