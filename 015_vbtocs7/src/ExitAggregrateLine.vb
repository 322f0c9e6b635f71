''' <summary>
''' Base for Exit statements that become break, goto or return in C#. Each instance registers itself
''' in ModMain.ExitAndContinueLines when built, and subclasses give the label base through
''' GeneratedLabel. GenerateLabelIfNecessary sets GotoLabel, which ToTargetLanguage turns into break
''' when empty and goto otherwise.
''' </summary>
Public MustInherit Class ExitAggregrateLine
    Inherits LogicalLine

    Public GotoLabel As String

    MustOverride Function GeneratedLabel() As String

    Protected Sub New()
        ModMain.ExitAndContinueLines.Add(Me)
    End Sub

    Protected Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        ModMain.ExitAndContinueLines.Add(Me)
        Return
    End Sub
    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return True
    End Function

    Public Overrides Function IsExitAggregateLine() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' The first exitable construct among the containing lines decides: if it accepts this exit a
    ''' break suffices, otherwise, or when none is found, a goto is needed; routine exits never need
    ''' one.
    ''' </summary>
    Public Overridable Function IsComplexExit() As Boolean
        If IsExitRoutineLine() Then Return False

        For Each a As AggregateLogicalLine In ContainingLines()
            If a.IsExitableLine Then
                If a.CanBeExitedBy(Me) Then Return False
                Return True
            End If
        Next

        Return True

    End Function
    Public Sub GenerateLabelIfNecessary()

        If Not IsComplexExit() Then
            GotoLabel = ""
            Return
        End If

        Dim lbl As String = GeneratedLabel()
        Dim baseLabel As String = lbl
        Dim labels As Hashtable = New Hashtable

        For Each a As LogicalLine In ContainingLines()
            If a.IsNamedAggregateLogicalLine() Then
                labels = CType(a, NamedAggregrateLogicalLine).Labels
                Exit For
            End If
        Next

        Dim n As Integer = 0

        ' Labels are looked up in the nearest named aggregate line, or an empty table when none is
        ' found; taken names are numbered, e.g. "endOfDoLoop:" becomes "endOfDoLoop1:", then
        ' "endOfDoLoop2:".
        While labels.ContainsKey(lbl)
            n += 1
            lbl = Left$(baseLabel, baseLabel.Length - 1) & n.ToString() & ":"
        End While

        Dim l2 As LogicalLine = NextLogicalLine

        While l2 IsNot Nothing
            ' Looks for the closing line of the construct being exited, meaning a later closure
            ' whose start lies before this line.
            ' End Try closes the last Catch or Finally block; the construct starts at its Try.
            Dim startLine As AggregateLogicalLine = Nothing
            If l2.IsAggregateClosureLine Then startLine = CType(l2, AggregateClosureLine).StartingLine
            While TypeOf startLine Is TryBlockLineAbstract AndAlso CType(startLine, TryBlockLineAbstract).PreviousBlock IsNot Nothing
                startLine = CType(startLine, TryBlockLineAbstract).PreviousBlock
            End While
            If startLine IsNot Nothing AndAlso startLine.CanBeExitedBy(Me) AndAlso
startLine.LineNumber < LineNumber Then
                ' A label already following the closing line is reused instead of inserting a new
                ' one.
                If l2.NextSigificantLine.IsLabelLine Then
                    lbl = CType(l2.NextSigificantLine, LabelLine).Name.Value & ":"
                    Exit While
                End If
                l2.AddSubsequentLabelLine(lbl)
                labels.Add(lbl, lbl)
                Exit While
            End If
            l2 = l2.NextLogicalLine
            If l2 Is Nothing Then Exit While
            ' Reaching the routine's end without finding the closing line throws.
            If l2.IsEndRoutineLine Then Throw New Exception("Error - Couldn't find where to insert generated label for exit aggregate line")
        End While
        ' The stored label drops the colon, e.g. "endOfDoLoop1".
        GotoLabel = Left$(lbl, lbl.Length - 1)
    End Sub
    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        If GotoLabel = "" Then Return "break;"
        Return "goto " & GotoLabel & ";"
    End Function
End Class
