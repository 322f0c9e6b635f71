''' <summary>
''' "&gt;&gt;=".
''' </summary>
Public NotInheritable Class ShiftRightEqualsToken
    Inherits AssignmentToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsShiftRightEqualsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The compound assignment >>= is spelled the same in C#, so output is left to
            ' AssignmentToken.
            Return ">>="
        End Get
    End Property

End Class
