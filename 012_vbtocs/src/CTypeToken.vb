''' <summary>
''' The conversion operator CType(expression, type): a System.Convert call for the built-in types ("CType(s, Integer)" gives "Convert.ToInt32(s)"), a cast otherwise ("((T)(x))").
''' </summary>
Public NotInheritable Class CTypeToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CType"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim tp As String = TypeArgumentText()
        If TypeComma() Is Nothing Then Return Keyword
        Dim conv As String = ConvertMethodFor(tp)
        If conv <> "" Then Return conv
        Return "((" & tp & ")"
    End Function

    Public Overrides Function TypeCommaText() As String
        If ConvertMethodFor(TypeArgumentText()) <> "" Then Return ""
        Return ")"
    End Function

End Class
