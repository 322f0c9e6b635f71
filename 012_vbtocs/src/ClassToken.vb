''' <summary>
''' "Class" of a Class statement.
''' </summary>
Public NotInheritable Class ClassToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsClassToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Class"
        End Get
    End Property

    ''' <summary>
    ''' C# writes the keyword in lower case, and the qualifier is ignored, so the output is the same
    ''' wherever the token appears.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "class"
    End Function

End Class
