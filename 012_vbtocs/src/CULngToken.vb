''' <summary>
''' The conversion function CULng, written as the call Convert.ToUInt64 in C#.
''' </summary>
Public NotInheritable Class CULngToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCULngToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CULng"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToUInt64"
    End Function

End Class
