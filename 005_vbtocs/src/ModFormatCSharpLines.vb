Module ModFormatCSharpLines
    Public Function FormatCSharpLines(ByVal lines() As String) As String

        Dim targetLines As New ArrayList
        For Each line As String In lines
            ' Add a TargetLine instance for each line
            Dim targetLine As New BasicTargetLine(line)
            targetLines.Add(targetLine)
        Next
        ' The Previous/Next links must exist before classifying. Classification and formatting
        ' both navigate through neighbouring lines.
        SetPrevNext(targetLines)

        ' This function classifies all target lines
        ClassifyTargetLines(targetLines)
        ' =========================================================

        ' Finally, this function applies formatting
        FormatCSharpLines(targetLines)

        ' Every line, including the last, is followed by CRLF. An empty input array returns an
        ' empty string.
        Dim sb As New System.Text.StringBuilder
        For Each targetline As BasicTargetLine In targetLines
            sb.Append(targetline.Text)
            sb.Append(vbCrLf)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Links each line to its neighbours in list order and numbers the lines from 1.
    ''' </summary>
    Public Sub SetPrevNext(ByVal targetLines As ArrayList)
        Dim previous As BasicTargetLine = Nothing
        Dim lineNbr As Integer = 0
        For Each tl As BasicTargetLine In targetLines
            lineNbr += 1
            tl.LineNumber = lineNbr
            tl.PreviousTargetLine = previous
            tl.NextTargetLine = Nothing
            If previous IsNot Nothing Then previous.NextTargetLine = tl
            previous = tl
        Next
    End Sub

    Public Sub FormatCSharpLines(ByRef targetLines As ArrayList)
        ' =========================================================
        ' Go through each line and, based on the Line Type,
        ' apply the indentation and move or remove braces
        ' =========================================================

        ' A stack is used to keep track of brace-less blocks of code
        ' (if, else, for, foreach, while... followed by a single
        ' statement). When the statement that ends such a block is
        ' reached, the indent is decremented again.

        Try
            Dim Indent As Integer = 0
            Dim LastTargetLine As BasicTargetLine = Nothing
            Dim nextTargetLine As BasicTargetLine = Nothing

            ' Collection that holds all targetLines we want to remove
            ' after processing them
            Dim removeBracketLines As New ArrayList

            ' Stack that holds blocks of code that are kept track of
            ' for unbraced else, if, do/while, for, foreach, using
            ' statements
            Dim bracelessBlocks As New Stack
            For Each targetLine As BasicTargetLine In targetLines
                ' Each line starts with its own number. Lines merged into it add theirs, so the
                ' original numbering survives when lines are removed.
                targetLine.LineNumbersBeforeReformat = New ArrayList
                targetLine.LineNumbersBeforeReformat.Add(targetLine.LineNumber)

                ' Set the local variable for the line type so we don't 
                ' need to key into the TargetLine instance all the time
                Dim lineType As TargetLineType = targetLine.LineClassification

                nextTargetLine = targetLine.NextTargetLine
                ' Existing indentation is discarded, and every line is re-indented from the
                ' computed level.
                Dim line As String = Trim(targetLine.Text)
                line = StripWhitespace(line)

                ' ==========================================================
                ' On multi-line one liners, a closing brace does not
                ' necessarily mean the statement ends. So we only
                ' decrement the indent if the closing brace is not part
                ' of a multi-line one liner
                If targetLine.StartsWithClosingBrace() AndAlso
                                    Not targetLine.EndOfNonIndentedBlock AndAlso
                                    Not targetLine.EndOfSwitchWithNonIndentedCaseLabels Then
                    ' The closing brace must be outdented before its own line is indented, so it
                    ' aligns with its opening line. The same non-indented block flags that
                    ' suppress the increment at the start of the block also suppress this
                    ' decrement.
                    Indent -= 1
                End If
                If targetLine.IsEndSelectStatement Then
                    If ApplicationSettings.IndentCaseContents Then
                        Indent -= 1
                    End If
                End If
                Dim isDead As Boolean = targetLine.IsDead
                ' ==========================================================
                Select Case lineType
                    Case TargetLineType.LABEL
                        ' =======================================
                        ' Labels are indented according to
                        ' the application settings
                        ' =======================================

                        Select Case ApplicationSettings.IndentLabels
                            Case IndentLabelsType.Do_Not_Indent
                                ' Don't do anything
                            Case IndentLabelsType.Indent_Normally
                                Call IndentLine(line, Indent)
                            Case IndentLabelsType.One_Less_Than_Current
                                Call IndentLine(line, Indent - 1)
                            Case Else
                                ShouldntGetHere()
                        End Select
                    Case TargetLineType.CONDITIONAL_COMPILATION
                        ' Don't indent these lines
                    Case Else   ' includes all non-labeled, non-pp lines
                        If isDead Then
                            ' The first two characters of a dead line are dropped and re-added in
                            ' front after indenting. This keeps "//" in column one while the
                            ' content is indented.
                            If line.Length > 2 Then
                                line = StripWhitespace(Mid(line, 3))
                            Else
                                line = ""
                            End If
                            If isDead Then
                                Call IndentLine(line, Indent)
                            End If
                            line = "//" & line
                        Else
                            IndentLine(line, Indent)
                        End If

                End Select
                targetLine.Text = line

                ' This "increment" is after the line itself has been indented

                If lineType = TargetLineType.STARTING_BRACKET OrElse targetLine.EndsWithStartingBracket() Then
                    ' This test fixes the nonindented Multi-line one-liner statements 
                    If Not targetLine.StartOfNonIndentedBlock AndAlso Not targetLine.SwitchWithNonIndentedCaseLabels Then
                        ' This increment happens after indenting, so a line that opens a brace
                        ' stays at the outer level and only the following lines move in.
                        Indent += 1
                    End If
                End If

                ' Case and default labels are written at the current level, and their contents go
                ' one level deeper. The case-ending statement and the end of the switch take the
                ' step back.
                If lineType = TargetLineType.CASE OrElse lineType = TargetLineType.DEFAULT Then
                    If ApplicationSettings.IndentCaseContents Then
                        Indent += 1
                    End If
                End If

                If ApplicationSettings.IndentOpeningClosingBraces Then
                    ' When braces are indented, the step is added before the "{" line is written,
                    ' so the brace sits one level deeper than its header. For example, with "if
                    ' (x)" at 0, "{" goes to 1, the body to 2, "}" to 1, and the level returns to
                    ' 0 after the "}".
                    If nextTargetLine IsNot Nothing AndAlso nextTargetLine.IsStartingBracket Then Indent += 1
                End If

                If ApplicationSettings.IndentOpeningClosingBraces Then
                    If targetLine.StartsWithClosingBrace Then Indent -= 1
                End If

                If targetLine.IsCaseEndingStatement(lineType) Then
                    If ApplicationSettings.IndentCaseContents Then
                        Indent -= 1
                    End If
                End If

                ' If we need to fix the brace, take care of it here
                If targetLine.ShouldRemoveBrackets() Then
                    ' Flag this line for deletion later on
                    removeBracketLines.Add(targetLine)
                    ' Get the line that ends the previous block
                    Dim LastNonBlankLine As BasicTargetLine = targetLine.PreviousSignificantTargetLine().EndingLine
                    ' Get the text of that line (which we are modifying)
                    Dim tempLine As String = LastNonBlankLine.Text.Trim
                    ' If the line is only "}", remove the whole line
                    If tempLine = "}" Then
                        removeBracketLines.Add(LastNonBlankLine)
                    Else
                        ' Mid is 1-based, so this drops only the leading "}" of the previous
                        ' block's closing line. The rest of that line stays.
                        LastNonBlankLine.Text = Mid(tempLine, 2)
                    End If
                ElseIf targetLine.PutOpeningBraceOnPreceedingLine = True Then
                    ' Move the opening brace up to the preceding line
                    Dim PrevLineToCheck As BasicTargetLine = LastTargetLine
                    ' If the previous line is already scheduled for deletion, the brace goes on
                    ' the line before it. Otherwise the brace would be deleted along with that
                    ' line.
                    If removeBracketLines.Contains(PrevLineToCheck) Then
                        PrevLineToCheck = LastTargetLine.PreviousSignificantTargetLine
                    End If

                    ' There may be no preceding line (e.g. line 0)
                    If PrevLineToCheck IsNot Nothing Then
                        ' With no preceding line the brace stays where it is and the line is not
                        ' removed.
                        PrevLineToCheck.AddToEndBeforeComments("{")
                        PrevLineToCheck.LineNumbersBeforeReformat.Add(targetLine.LineNumber)
                        ' We need to remove this line when done
                        removeBracketLines.Add(targetLine)
                    End If
                ElseIf targetLine.PutKeywordOnPreceedingLine Then
                    ' Append the text of the current line (e.g. "while (...);")
                    ' to the prior line
                    Dim PrevLineToCheck As BasicTargetLine = LastTargetLine
                    If removeBracketLines.Contains(PrevLineToCheck) Then
                        PrevLineToCheck = PrevLineToCheck.PreviousTargetLine
                    End If
                    PrevLineToCheck.AddToEndBeforeComments(targetLine.Text.Trim)
                    PrevLineToCheck.LineNumbersBeforeReformat.Add(targetLine.LineNumber)
                    ' We can remove this line when done
                    removeBracketLines.Add(targetLine)

                End If

                ' If a block statement (if, else, foreach, etc.) is not followed
                ' by an opening brace, increment the indent count by one and
                ' save the statement so the indent can be undone later
                If Not targetLine.BracketsNecessaryForOneStatementBlock Then
                    ' We're looking for single statements
                    If nextTargetLine IsNot Nothing Then
                        If Not nextTargetLine.IsStartingBracket Then
                            Indent += 1
                            bracelessBlocks.Push(targetLine)
                        End If
                    End If

                End If

                If bracelessBlocks.Count > 0 Then

                    If targetLine.StartsWithClosingBrace OrElse Right(targetLine.TextWithoutComments(), 1) = ";" Then
                        If nextTargetLine IsNot Nothing AndAlso nextTargetLine.IsElseStatement Then
                            ' Before an else, only the braceless blocks above the matching if are
                            ' closed, so the else lines up with its if. Each non-if entry takes
                            ' one indent back, and the if's own step is taken back below.
                            Do
                                ' Pop until the if statement is found
                                Dim statement As BasicTargetLine = bracelessBlocks.Pop
                                If statement.IsIfStatement Then
                                    Exit Do
                                End If
                                Indent -= 1
                                If bracelessBlocks.Count = 0 Then
                                    Exit Do
                                End If
                            Loop

                            Indent -= 1
                        Else
                            ' Without an else, one statement closes every pending braceless block
                            ' at once. For example, "if (a)" then "for (...)" then "x();" pushes
                            ' two entries (+2), and "x();" takes both back (-2).
                            Indent -= bracelessBlocks.Count
                            bracelessBlocks = New Stack
                        End If

                    End If

                End If

                LastTargetLine = targetLine

            Next
            ' =========================================================
            ' Finally, delete the lines marked for removal
            ' =========================================================
            For Each removeLine As BasicTargetLine In removeBracketLines
                ' Removal waits until the loop has finished because an ArrayList cannot be changed
                ' while a For Each is enumerating it. Relinking the neighbours keeps the
                ' Previous/Next chain consistent with the shortened list.
                targetLines.Remove(removeLine)
                removeLine.PreviousTargetLine.NextTargetLine = removeLine.NextTargetLine
                If Not removeLine.NextTargetLine Is Nothing Then
                    removeLine.NextTargetLine.PreviousTargetLine = removeLine.PreviousTargetLine
                End If
            Next
        Catch generatedExceptionName As Exception
            ' On an exception the remaining lines are left partly formatted, and lines marked for
            ' removal are kept.
            HandleException(generatedExceptionName)
        End Try
    End Sub
    Public Sub ClearFormatting()
        ' Both caches depend on the indentation settings and must be cleared after those settings
        ' change.
        IndentStrings = New Hashtable
        OneIndent = ""
    End Sub
    Private IndentStrings As New HashTable
    ' ==============================================
    ' One indentation step is built from the
    ' indentation character and length in the
    ' application settings.
    ' ==============================================

    Private _oneIndent As String
    Private Property OneIndent() As String
        Get
            ' An empty value triggers a rebuild from the current settings. For example, spaces
            ' with length 4 gives four spaces, so indent level 3 becomes twelve spaces.
            If _oneIndent = "" Then
                For i As Integer = 1 To ApplicationSettings.IndentationLength
                    _oneIndent += IIf(ApplicationSettings.IndentationChar = IndentationCharType.Spaces, " ", vbTab)
                Next
            End If

            Return _oneIndent
        End Get
        Set(ByVal Value As String)
            _oneIndent = Value
        End Set
    End Property
    Private Sub IndentLine(ByRef line As String, ByVal indents As Integer)
        Try
            Dim IndentString As String = ""
            If IndentStrings.Contains(indents) Then
                IndentString = CStr(IndentStrings.Item(indents))
            Else
                ' A zero or negative count, such as a label at Indent - 1 on the outermost level,
                ' produces an empty prefix. The result is cached per count.
                For j As Integer = 1 To indents
                    IndentString &= OneIndent
                Next
                IndentStrings.Add(indents, IndentString)
            End If

            ' Text containing CRLF is split so that every physical line receives the same prefix.
            Dim lineParts() As String = Split(line, vbCrLf)
            Dim s As New System.Text.StringBuilder
            Dim linePartCount As Int32 = 0
            For Each linePart As String In lineParts
                If linePartCount > 0 Then s.Append(vbCrLf)
                s.Append(IndentString)
                s.Append(linePart)
                linePartCount += 1
            Next
            line = s.ToString()

        Catch e As Exception
            Call HandleException(e)
        End Try
    End Sub

    Public Sub ClassifyTargetLines(ByVal targetLines As ArrayList)
        ' =================================================
        ' ClassifyTargetLines() fills in the different classification
        ' attributes of all BasicTargetLines
        ' =================================================

        ' A list of scope lines keeps track of the line that opened
        ' each brace. When an opening brace is encountered, the line
        ' that opens the block is added; when a closing brace is
        ' encountered, the last one is related to the closing line
        ' and removed from the list.

        Dim BraceScopes As New ArrayList


        For Each targetLine As BasicTargetLine In targetLines
            If BraceScopes.Count > 0 Then
                ' ParentLine is the innermost block still open when this line is reached. The
                ' "add"/"remove" check below relies on it.
                targetLine.ParentLine = DirectCast(BraceScopes.Item(BraceScopes.Count - 1), BasicTargetLine)
            End If
            Select Case targetLine.Classify
                Case TargetLineType.STARTING_BRACKET
                    Dim PrevTargetLine As BasicTargetLine
                    ' The line that opens the block is the last non-blank target line
                    PrevTargetLine = targetLine.PreviousSignificantTargetLine
                    ' A "{" with no line before it opens its own scope.
                    If PrevTargetLine Is Nothing Then PrevTargetLine = targetLine
                    ' A "{" on its own line belongs to the last significant line before it, which
                    ' becomes the scope opener.
                    If PrevTargetLine IsNot Nothing AndAlso
                        PrevTargetLine.IsStartingBlock Then
                        ' If the PrevTargetLine is already a start block line,
                        ' put it in the scope
                        BraceScopes.Add(PrevTargetLine)
                    ElseIf _
                        PrevTargetLine.LineClassification = TargetLineType.UNDETERMINED AndAlso
                        SearchTargetLineFor(PrevTargetLine.Text, " where ") > 0 Then
                        ' reclassify generic methods with constraints as methods
                        PrevTargetLine.LineClassification = TargetLineType.METHOD
                        BraceScopes.Add(PrevTargetLine)
                    Else
                        BraceScopes.Add(PrevTargetLine)

                        ' Check for VB.NET multiline lambda
                        PrevTargetLine.StartOfMultiLineLambda()
                    End If

                Case TargetLineType.ENDING_BRACKET
                    ' Relate the closing brace to the line that opened the block
                    ' and classify it according to that line
                    If BraceScopes.Count = 0 Then
                        ShouldntGetHere()
                    Else

                        ' The closing brace gets the END_ type matching its opener. The opener
                        ' records it as EndingLine, which the brace-removal step later edits.
                        Dim tlastBraceLine As BasicTargetLine = DirectCast(BraceScopes.Item(BraceScopes.Count - 1), BasicTargetLine)
                        targetLine.ClosesLine = tlastBraceLine
                        tlastBraceLine.EndingLine = targetLine
                        Select Case tlastBraceLine.LineClassification
                            Case TargetLineType.CATCH
                                targetLine.LineClassification = TargetLineType.END_CATCH
                            Case TargetLineType.CLASS
                                targetLine.LineClassification = TargetLineType.END_CLASS
                            Case TargetLineType.DO
                                targetLine.LineClassification = TargetLineType.END_DO
                            Case TargetLineType.ELSE
                                targetLine.LineClassification = TargetLineType.END_ELSE
                            Case TargetLineType.ENUM
                                targetLine.LineClassification = TargetLineType.END_ENUM
                            Case TargetLineType.EVENT
                                targetLine.LineClassification = TargetLineType.END_EVENT
                            Case TargetLineType.EVENT_ADD
                                targetLine.LineClassification = TargetLineType.END_EVENT_ADD
                            Case TargetLineType.EVENT_REMOVE
                                targetLine.LineClassification = TargetLineType.END_EVENT_REMOVE
                            Case TargetLineType.FINALLY
                                targetLine.LineClassification = TargetLineType.END_FINALLY
                            Case TargetLineType.FOR
                                targetLine.LineClassification = TargetLineType.END_FOR
                            Case TargetLineType.FOREACH
                                targetLine.LineClassification = TargetLineType.END_FOREACH
                            Case TargetLineType.IF
                                targetLine.LineClassification = TargetLineType.END_IF
                            Case TargetLineType.INTERFACE
                                targetLine.LineClassification = TargetLineType.END_INTERFACE
                            Case TargetLineType.LOCK
                                targetLine.LineClassification = TargetLineType.END_LOCK
                            Case TargetLineType.METHOD
                                targetLine.LineClassification = TargetLineType.END_METHOD
                            Case TargetLineType.NAMESPACE
                                targetLine.LineClassification = TargetLineType.END_NAMESPACE
                            Case TargetLineType.PROPERTY
                                targetLine.LineClassification = TargetLineType.END_PROPERTY
                            Case TargetLineType.PROPERTY_GET
                                targetLine.LineClassification = TargetLineType.END_PROPERTY_GET
                            Case TargetLineType.PROPERTY_SET
                                targetLine.LineClassification = TargetLineType.END_PROPERTY_SET
                            Case TargetLineType.STRUCT
                                targetLine.LineClassification = TargetLineType.END_STRUCT
                            Case TargetLineType.SWITCH
                                targetLine.LineClassification = TargetLineType.END_SWITCH
                            Case TargetLineType.TRY
                                targetLine.LineClassification = TargetLineType.END_TRY
                            Case TargetLineType.USING
                                targetLine.LineClassification = TargetLineType.END_USING
                            Case TargetLineType.WHILE
                                targetLine.LineClassification = TargetLineType.END_WHILE
                            Case Else
                                If tlastBraceLine.StartOfMultiLineLambda() Then
                                    targetLine.LineClassification = TargetLineType.END_MULTI_LINE_LAMBDA
                                Else
                                    targetLine.LineClassification = TargetLineType.ENDING_BRACKET
                                End If
                        End Select
                        ' ======================================================
                        ' Finally, remove the last scope so that the next
                        ' closing brace is related to the previous
                        ' opening-brace line.
                        ' ======================================================

                        BraceScopes.RemoveAt(BraceScopes.Count - 1)
                    End If

                Case TargetLineType.UNDETERMINED
                    ' Unclassified lines that end with a brace still open or close a scope. This
                    ' keeps later braces paired with the right opener.
                    If targetLine.Text.EndsWith("{") Then
                        ' We think it's an opening-brace line but we're not sure
                        BraceScopes.Add(targetLine)
                    ElseIf targetLine.Text.EndsWith("}") Then
                        If BraceScopes.Count > 0 Then
                            BraceScopes.RemoveAt(BraceScopes.Count - 1)
                        Else
                            ShouldntGetHere()
                        End If

                    End If
                Case Else
                    ' "add" and "remove" are not reserved words in C#, so
                    ' they are only event accessors when the line lies
                    ' within an event declaration
                    If targetLine.Text.Trim = "add" AndAlso
                        targetLine.ParentLine IsNot Nothing AndAlso
                        targetLine.ParentLine.LineClassification = TargetLineType.EVENT Then
                        targetLine.LineClassification = TargetLineType.EVENT_ADD
                    ElseIf targetLine.Text.Trim = "remove" AndAlso
                        targetLine.ParentLine IsNot Nothing AndAlso
                        targetLine.ParentLine.LineClassification = TargetLineType.EVENT Then
                        targetLine.LineClassification = TargetLineType.EVENT_REMOVE
                    End If
            End Select
        Next

    End Sub

End Module
