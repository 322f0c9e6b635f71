''' <summary>
''' SyncLock object: "lock (object)".
''' </summary>
Public Class SyncLockLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsSyncLockLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True for a line whose statement starts with the word SyncLock.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("SYNCLOCK")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Skips the SyncLock keyword and puts the rest of the line's logical tokens in
        ' parentheses: "SyncLock m_Items" gives "lock (m_Items)".
        Return "lock (" & TokensToTargetLanguage(NextLogicalTokenIndex(FirstStatementTokenIndex()), LastLogicalTokenIndex()) & ")"
    End Function

End Class
