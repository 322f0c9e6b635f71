''' <summary>
''' The conversion function CShort, written as the call Convert.ToInt16 in C#.
''' </summary>
Public NotInheritable Class CShortToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCShortToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CShort"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToInt16"
        Return "Convert.ToInt16"
    End Function

End Class
