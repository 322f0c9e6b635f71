''' <summary>
''' Both abstract token bases answer True to their own type-test predicate, so callers can classify
''' tokens without casting.
''' </summary>
Public MustInherit Class VBVariableTypeToken
    Inherits KeywordToken

    Public Overrides Function IsVBVariableTypeToken() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Each concrete type keyword supplies the definition it names.
    ''' </summary>
    Public MustOverride Function Type() As IIdentifierDefinition

End Class

Public MustInherit Class VisibilityToken
    Inherits ModifierToken

    Public Overrides Function IsVisibilityToken() As Boolean
        Return True
    End Function

End Class
