''' <summary>
''' The conversion operator TryCast(expression, type); C# writes it as a cast, which the statement that holds it arranges.
''' </summary>
Public NotInheritable Class TryCastToken
    Inherits ConversionFunctionToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsTryCastToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "TryCast"
        End Get
    End Property

End Class
