''' <summary>
''' Try: "try".
''' </summary>
Public Class TryLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsTryLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' The Try line is recognised by its first word, which is given here in upper case.
            Return u.StartsWithWords("TRY")
        End Get
    End Property

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        ' Only an Exit Try can end this block.
        Return l.IsExitTryLine
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Just the keyword is written. Catch and Finally lines close this block and become its
        ' siblings, so the try body ends where the first of them starts.
        Return "try"
    End Function

End Class
