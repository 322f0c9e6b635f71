''' <summary>
''' The conversion function CSng, written as the call Convert.ToSingle in C#.
''' </summary>
Public NotInheritable Class CSngToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCSngToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CSng"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If NegatesBoolean() Then Return "(-Convert.ToSingle"
        Return "Convert.ToSingle"
    End Function

End Class
