''' <summary>
''' "Imports"; its C# counterpart is a using directive.
''' </summary>
Public NotInheritable Class ImportsToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsImportsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Imports"
        End Get
    End Property

    ''' <summary>
    ''' Only the keyword itself is written here; the imported name is written by its own token.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "using"
    End Function

End Class
