''' <summary>
''' "Property" of a Property statement.
''' </summary>
Public NotInheritable Class PropertyToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsPropertyToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Property"
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string, so the Property keyword itself adds no text when the statement is
    ''' written in C#; the qualifier is ignored.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
