''' <summary>
''' "Namespace" of a Namespace statement.
''' </summary>
Public NotInheritable Class NamespaceToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsNamespaceToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The VB spelling, used when matching or showing the source keyword.
            Return "Namespace"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Only the lower-case keyword is written here, whatever the qualifier; the name follows
        ' from other tokens.
        Return "namespace"
    End Function

End Class
