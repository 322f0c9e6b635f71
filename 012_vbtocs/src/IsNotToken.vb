''' <summary>
''' "IsNot": reference inequality.
''' </summary>
Public NotInheritable Class IsNotToken
    Inherits ComparisonOperatorToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsIsNotToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "IsNot"
        End Get
    End Property

    Public Overrides Function PlainTargetText() As String
        Return "!="
    End Function

End Class
