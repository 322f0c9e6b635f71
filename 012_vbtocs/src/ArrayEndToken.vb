''' <summary>
''' "}" closing an array or collection initializer (nothing after an empty "{" that follows the
''' bounds of an array creation).
''' </summary>
Public NotInheritable Class ArrayEndToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsArrayEndToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "}"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        Dim p As Token = PrevLogicalToken()
        If p IsNot Nothing AndAlso p.IsArrayStartToken AndAlso CType(p, ArrayStartToken).IsEmptyAfterBounds() Then Return ""
        Return "}"
    End Function

End Class
