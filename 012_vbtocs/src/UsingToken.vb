''' <summary>
''' "Using" of a Using block.
''' </summary>
Public NotInheritable Class UsingToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsUsingToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Using"
        End Get
    End Property

    ''' <summary>
    ''' The qualifier is ignored; the token always writes the lower-case C# keyword, while Keyword
    ''' keeps the VB spelling.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "using"
    End Function

End Class
