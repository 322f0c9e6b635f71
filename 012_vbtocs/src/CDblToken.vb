''' <summary>
''' The conversion function CDbl, written as the call Convert.ToDouble in C#.
''' </summary>
Public NotInheritable Class CDblToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCDblToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CDbl"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToDouble"
        Return "Convert.ToDouble"
    End Function

End Class
