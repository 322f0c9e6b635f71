''' <summary>
''' The cast DirectCast(expression, type), written "((T)(x))".
''' </summary>
Public NotInheritable Class DirectCastToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDirectCastToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "DirectCast"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' When no type comma is found, the keyword is written back unchanged.
        If TypeComma() Is Nothing Then Return Keyword
        ' DirectCast(x, T) is built from "((T)", the "(", x, the comma written as ")" by
        ' TypeCommaText, the type tokens written as empty, and the final ")". Together these give
        ' "((T)(x))".
        Return "((" & TypeArgumentText() & ")"
    End Function

    Public Overrides Function TypeCommaText() As String
        Return ")"
    End Function

End Class
