''' <summary>
''' The conversion operator CType(expression, type); C# writes it as a cast, which the statement that holds it arranges.
''' </summary>
Public NotInheritable Class CTypeToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsCTypeToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "CType"
        End Get
    End Property

End Class
