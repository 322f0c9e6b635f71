''' <summary>
''' Compound-assignment token for the *= operator. It carries only its keyword text and its type
''' flag.
''' </summary>
Public NotInheritable Class MultiplicationEqualsToken
    Inherits AssignmentToken

    Public Overrides Function IsMultiplicationEqualsToken() As Boolean
        Return True
    End Function


#Region "Token specific routines"

    Public Overrides ReadOnly Property Keyword As String
        Get
            Return "*="
        End Get
    End Property

#End Region


End Class
