''' <summary>
''' The conversion function CBool, written as the call Convert.ToBoolean in C#.
''' </summary>
Public NotInheritable Class CBoolToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCBoolToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CBool"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToBoolean"
    End Function

End Class
