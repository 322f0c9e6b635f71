''' <summary>
''' "&amp;", string concatenation, written + in C#.
''' </summary>
Public NotInheritable Class ConcatenationToken
    Inherits MathematicalOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsConcatenationToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "&"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "+"
    End Function

    Public Overrides Function OperatorPrecedence() As Integer
        Return 7
    End Function

End Class
