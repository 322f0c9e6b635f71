''' <summary>
''' The cast TryCast(expression, type), written "((x) as T)".
''' </summary>
Public NotInheritable Class TryCastToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsTryCastToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "TryCast"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' A bare TryCast with no type comma keeps its VB spelling.
        If TypeComma() Is Nothing Then Return Keyword
        ' Only the opening parenthesis is written here. TypeCommaText writes ") as T" at the
        ' comma, and the type token inside the cast writes nothing, so TryCast(x, T) becomes ((x)
        ' as T).
        Return "("
    End Function

    Public Overrides Function TypeCommaText() As String
        Return ") as " & TypeArgumentText()
    End Function

End Class
