''' <summary>
''' The Visual Basic constant vbNullString, written as the literal null in C#.
''' </summary>
Public NotInheritable Class VbNullStringToken
    Inherits VbConstantToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsVbNullStringToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "vbNullString"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "null"
    End Function

End Class
