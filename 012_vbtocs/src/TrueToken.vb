''' <summary>
''' The Boolean literal True.
''' </summary>
Public NotInheritable Class TrueToken
    Inherits BooleanValueToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Only this class answers True here, so callers can pick out the literal True with a virtual
    ''' call instead of a type test.
    ''' </summary>
    Public Overrides Function IsTrueToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "True"
        End Get
    End Property

End Class
