''' <summary>
''' The conversion function CUShort, written as the call Convert.ToUInt16 in C#.
''' </summary>
Public NotInheritable Class CUShortToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCUShortToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CUShort"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToUInt16"
    End Function

End Class
