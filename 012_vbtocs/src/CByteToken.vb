''' <summary>
''' The conversion function CByte, written as the call Convert.ToByte in C#.
''' </summary>
Public NotInheritable Class CByteToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCByteToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CByte"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToByte"
    End Function

End Class
