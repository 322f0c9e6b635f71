''' <summary>
''' End SyncLock: closes the lock block.
''' </summary>
Public Class EndSyncLockLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches a line whose first two words are END and SYNCLOCK; both constructors hand ul
            ' straight to the base class.
            Return u.StartsWithWords("END", "SYNCLOCK")
        End Get
    End Property

End Class
