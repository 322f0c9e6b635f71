''' <summary>
''' Visibility "Friend" (internal in C#).
''' </summary>
Public NotInheritable Class FriendToken
    Inherits VisibilityToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsFriendToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            Return "Friend"
        End Get
    End Property

    ''' <summary>
    ''' VB Friend and C# internal both limit access to the declaring assembly, so the keyword maps
    ''' one to one.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "internal"
    End Function

End Class
