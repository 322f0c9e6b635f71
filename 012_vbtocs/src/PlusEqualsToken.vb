''' <summary>
''' "+=".
''' </summary>
Public NotInheritable Class PlusEqualsToken
    Inherits AssignmentToken

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets code recognize a "+=" assignment by asking the token itself rather than testing its
    ''' type.
    ''' </summary>
    Public Overrides Function IsPlusEqualsToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "+="
        End Get
    End Property

End Class
