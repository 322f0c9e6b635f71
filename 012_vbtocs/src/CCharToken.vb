''' <summary>
''' The conversion function CChar, written as the call Convert.ToChar in C#.
''' </summary>
Public NotInheritable Class CCharToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCCharToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CChar"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "Convert.ToChar"
    End Function

End Class
