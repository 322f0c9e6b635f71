''' <summary>
''' The conversion function CStr, written as the call Convert.ToString in C#.
''' </summary>
Public NotInheritable Class CStrToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCStrToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CStr"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToString"
    End Function

End Class
