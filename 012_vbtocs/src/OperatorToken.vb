''' <summary>
''' "Operator" of an operator overload.
''' </summary>
Public NotInheritable Class OperatorToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsOperatorKeywordToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Operator"
        End Get
    End Property

    ''' <summary>
    ''' C# spells the keyword in lowercase, so this is written whatever case the VB source used.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "operator"
    End Function

End Class
