''' <summary>
''' The conversion operator DirectCast(expression, type); C# writes it as a cast, which the statement that holds it arranges.
''' </summary>
Public NotInheritable Class DirectCastToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsDirectCastToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "DirectCast"
        End Get
    End Property

End Class
