''' <summary>
''' A reserved word or operator of Visual Basic. Its text is its Keyword; by default it is written
''' unchanged, and classes whose C# form differs say so in ToTargetLanguage.
''' </summary>
Public MustInherit Class KeywordToken
    Inherits Token

    Protected Sub New()
        MyBase.New()
    End Sub

    Public MustOverride ReadOnly Property Keyword() As String

    Public Overrides Function IsKeywordToken() As Boolean
        Return True
    End Function

    Public Overrides Property Value() As String
        Get
            Return Keyword
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        Return Keyword
    End Function

End Class
