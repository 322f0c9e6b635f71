''' <summary>
''' Keyword token that turns VB's MustOverride into C#'s abstract, the same text MustInheritToken
''' produces.
''' </summary>
Public NotInheritable Class MustOverrideToken
    Inherits KeywordToken

    Public Overrides Function IsMustOverrideToken() As Boolean
        Return True
    End Function


#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "MustOverride"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Return "abstract"
    End Function


#End Region


End Class
