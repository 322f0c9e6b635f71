''' <summary>
''' The conversion function CDec, written as the call Convert.ToDecimal in C#.
''' </summary>
Public NotInheritable Class CDecToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCDecToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CDec"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToDecimal"
        Return "Convert.ToDecimal"
    End Function

End Class
