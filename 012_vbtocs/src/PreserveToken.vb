''' <summary>
''' "Preserve" of ReDim Preserve.
''' </summary>
Public NotInheritable Class PreserveToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets code recognize the Preserve keyword by asking the token itself rather than testing its
    ''' type.
    ''' </summary>
    Public Overrides Function IsPreserveToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Preserve"
        End Get
    End Property

End Class
