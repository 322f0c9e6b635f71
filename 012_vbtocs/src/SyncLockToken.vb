''' <summary>
''' "SyncLock" of a SyncLock block (lock in C#).
''' </summary>
Public NotInheritable Class SyncLockToken
    Inherits KeywordToken

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function IsSyncLockToken() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property Keyword() As String
        Get
            ' The Visual Basic spelling; the C# text comes from ToTargetLanguage.
            Return "SyncLock"
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' SyncLockLine writes its own "lock (" and starts after this token.
        Return "lock"
    End Function

End Class
