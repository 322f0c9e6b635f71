''' <summary>
''' Keyword token that turns VB's MustInherit into C#'s abstract when the token is converted to
''' target-language text.
''' </summary>
Public NotInheritable Class MustInheritToken
    Inherits KeywordToken


    Public Overrides Function IsMustInheritToken() As Boolean
        Return True
    End Function

#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "MustInherit"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return "abstract"
    End Function
#End Region

End Class
