''' <summary>
''' "&lt;" opening an attribute, "[" in C#.
''' </summary>
Public NotInheritable Class AttributeStartToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsAttributeStartToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "<"
        End Get
    End Property

    ''' <summary>
    ''' This pairs with AttributeEndToken, which writes "]", so an attribute in VB's angle brackets
    ''' comes out between C#'s square brackets.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "["
    End Function

End Class
