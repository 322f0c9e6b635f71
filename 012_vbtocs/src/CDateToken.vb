''' <summary>
''' The conversion function CDate, written as the call Convert.ToDateTime in C#.
''' </summary>
Public NotInheritable Class CDateToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCDateToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CDate"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToDateTime"
    End Function

End Class
