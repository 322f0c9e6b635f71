''' <summary>
''' A declaration modifier (visibility, Shared, ReadOnly, Overridable, ...).
''' </summary>
Public MustInherit Class ModifierToken
    Inherits KeywordToken

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsModifierToken() As Boolean
        Return True
    End Function

End Class
