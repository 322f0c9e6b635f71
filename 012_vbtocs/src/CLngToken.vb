''' <summary>
''' The conversion function CLng, written as the call Convert.ToInt64 in C#.
''' </summary>
Public NotInheritable Class CLngToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCLngToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CLng"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToInt64"
        Return "Convert.ToInt64"
    End Function

End Class
