''' <summary>
''' The conversion function CSByte, written as the call Convert.ToSByte in C#.
''' </summary>
Public NotInheritable Class CSByteToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCSByteToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CSByte"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToSByte"
        Return "Convert.ToSByte"
    End Function

End Class
