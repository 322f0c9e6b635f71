''' <summary>
''' Assignment token for the compound "^=" operator.
''' </summary>
Public NotInheritable Class ExponentEqualsToken
    Inherits AssignmentToken

    Public Sub New()
    End Sub

    Public Overrides Function IsExponentEqualsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "^="
        End Get
    End Property
End Class
