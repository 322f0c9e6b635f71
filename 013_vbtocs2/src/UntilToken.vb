Option Explicit On 


''' <summary>
''' Marks the Until keyword. IsUntilToken returns True so callers can test for it without a type
''' check.
''' </summary>
Public NotInheritable Class UntilToken
    Inherits KeywordToken

#Region " Constructors"

    Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsUntilToken() As Boolean
        Return True
    End Function

#End Region

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Until"
        End Get
    End Property

End Class
