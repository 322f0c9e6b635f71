''' <summary>
''' While condition: "while (condition)".
''' </summary>
Public Class WhileLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsWhileLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A line is taken as a While loop when it starts with the word While.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("WHILE")
        End Get
    End Property

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only an Exit While can leave this loop. Every other kind of Exit line is refused.
    ''' </summary>
    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitWhileLine
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The condition is every token after the While keyword up to the line's last logical
        ' token. For "While i < 10", this gives "while (i < 10)".
        Return "while (" & TokensToTargetLanguage(NextLogicalTokenIndex(FirstStatementTokenIndex()), LastLogicalTokenIndex()) & ")"
    End Function

End Class
