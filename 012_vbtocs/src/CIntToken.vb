''' <summary>
''' The conversion function CInt, written as the call Convert.ToInt32 in C#.
''' </summary>
Public NotInheritable Class CIntToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCIntToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CInt"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToInt32"
        Return "Convert.ToInt32"
    End Function

End Class
