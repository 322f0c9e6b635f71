''' <summary>
''' Do [While|Until condition]: a while loop, or a do loop tested at its Loop line.
''' </summary>
Public Class DoLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsDoLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("DO")
        End Get
    End Property

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitDoLine
    End Function

    ''' <summary>
    ''' True for "Do While c" and "Do Until c".
    ''' </summary>
    Public Function TestsAtTop() As Boolean
        Dim w As String = WordAt(NextLogicalTokenIndex(FirstStatementTokenIndex()))
        Return w = "WHILE" OrElse w = "UNTIL"
    End Function

    ''' <summary>
    ''' "while (c)" or "while (!(c))" when the loop tests at the top, else "do" (the Loop line
    ''' writes the bottom test).
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Not TestsAtTop() Then Return "do"
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim c As String = TokensToTargetLanguage(NextLogicalTokenIndex(i), LastLogicalTokenIndex())
        If WordAt(i) = "UNTIL" Then c = "!(" & c & ")"
        Return "while (" & c & ")"
    End Function

End Class
