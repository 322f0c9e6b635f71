''' <summary>
''' "Return" of a routine.
''' </summary>
Public NotInheritable Class ReturnToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsReturnToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Return"
        End Get
    End Property

    ''' <summary>
    ''' VB Return is written as C#'s lowercase return keyword; the qualifier argument plays no part
    ''' in the result.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "return"
    End Function

End Class
