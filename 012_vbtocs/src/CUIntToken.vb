''' <summary>
''' The conversion function CUInt, written as the call Convert.ToUInt32 in C#.
''' </summary>
Public NotInheritable Class CUIntToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCUIntToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CUInt"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToUInt32"
    End Function

End Class
