Option Explicit On 


''' <summary>
''' Marks the Unicode charset modifier keyword. Keyword returns the source text "Unicode".
''' </summary>
Public NotInheritable Class UnicodeToken
    Inherits CharsetModifierToken

#Region " Constructors"

    Sub New()
        MyBase.New()

    End Sub

    Public Overrides Function IsUnicodeToken() As Boolean
        Return True
    End Function

#End Region

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Unicode"
        End Get
    End Property

End Class
