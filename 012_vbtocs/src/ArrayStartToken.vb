''' <summary>
''' "{" opening an array or collection initializer. Empty braces after an array created with its
''' bounds, New Integer(3) {}, write nothing: C# writes new int[3 + 1].
''' </summary>
Public NotInheritable Class ArrayStartToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsArrayStartToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "{"
        End Get
    End Property

    ''' <summary>
    ''' True for "{}" right after the bounds of an array creation.
    ''' </summary>
    Public Function IsEmptyAfterBounds() As Boolean
        Dim n As Token = NextLogicalToken()
        If n Is Nothing OrElse Not n.IsArrayEndToken Then Return False
        Dim p As Token = PrevLogicalToken()
        While p IsNot Nothing AndAlso p.IsRightParenToken
            Dim lp As LeftParenToken = CType(p, RightParenToken).MatchingLeftParenToken()
            If lp Is Nothing Then Return False
            If lp.IsArrayBound() Then Return True
            If Not lp.IsArrayTypeSuffix() Then Return False
            p = lp.PrevLogicalToken
        End While
        Return False
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If IsInCastTypeArgument() Then Return ""
        If IsEmptyAfterBounds() Then Return ""
        Return "{"
    End Function

End Class
