''' <summary>
''' Loop: closes a Do loop; "Loop While/Until c" tests at the bottom.
''' </summary>
Public Class LoopLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsLoopLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("LOOP")
        End Get
    End Property

    ''' <summary>
    ''' The condition of "Loop While c" / "Loop Until c" ("" when the loop tests at the top or
    ''' not at all); Until is negated.
    ''' </summary>
    Public Function ConditionToTargetLanguage() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return ""
        Dim w As String = WordAt(i)
        If w <> "WHILE" AndAlso w <> "UNTIL" Then Return ""
        Dim c As String = TokensToTargetLanguage(NextLogicalTokenIndex(i), LastLogicalTokenIndex())
        If w = "UNTIL" Then c = "!(" & c & ")"
        Return c
    End Function

    ''' <summary>
    ''' "} while (c);" when the loop tests at the bottom, "} while (true);" for an endless Do,
    ''' else "}".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim c As String = ConditionToTargetLanguage()
        If c <> "" Then Return "}" & vbCrLf & "while (" & c & ");"
        If StartingLine IsNot Nothing AndAlso StartingLine.IsDoLine AndAlso Not CType(StartingLine, DoLine).TestsAtTop Then Return "}" & vbCrLf & "while (true);"
        Return "}"
    End Function

End Class
