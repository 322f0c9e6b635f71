''' <summary>
''' Base of the lines that close a routine (End Sub, End Function, End Operator).
''' </summary>
Public MustInherit Class EndRoutineLineAbstract
    Inherits AggregateClosureLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsEndRoutineLineAbstract() As Boolean
        Return True
    End Function

    Public Overrides Function IsEndRoutineLine() As Boolean
        Return True
    End Function

    ' True when this End Sub or End Function ends a multi-line lambda (LogicalLine.OpensMultiLineLambda).
    Public ClosesMultiLineLambda As Boolean

    ''' <summary>
    ''' A lambda still open in the routine is closed first; the routine stays open.
    ''' </summary>
    Protected Overrides Function FindStartingLine() As AggregateLogicalLine
        ClosesMultiLineLambda = ContainingMultiLineLambdaLine() IsNot Nothing
        If ClosesMultiLineLambda Then Return Nothing
        Return MyBase.FindStartingLine()
    End Function

    ''' <summary>
    ''' The end of a lambda: its closing brace, then the rest of the statement, "End Sub)" -> "});".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Not ClosesMultiLineLambda Then Return MyBase.ToTargetLanguage(qualifier)
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Return "}" & TokensToTargetLanguage(i + 1, LastLogicalTokenIndex()) & ";"
    End Function

End Class
