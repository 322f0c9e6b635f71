''' <summary>
''' Re-indents a sequence of source lines and returns them as one CRLF-joined string.
''' BuildIndentedText wraps each line in a LineNode and links the nodes to their neighbours.
''' ClassifyNodes then pairs block openers with their closers and gives each closer a specific end
''' kind. ResolveBlocks walks the nodes with a running nesting level, indents each line and merges
''' lone brace or continuation lines into the node before them. The indent unit and the per-level
''' indent strings are cached in module state built from AppSettings, and ResetState clears both
''' caches.
''' </summary>
Module IndentFormatter
    ''' <summary>
    ''' One indent unit, built on first use by GetIndent.
    ''' </summary>
    Private _indentString As String
    ''' <summary>
    ''' Maps a nesting level (Integer) to its full indent string, so each level is built once until
    ''' ResetState.
    ''' </summary>
    Private _dic As Hashtable = New Hashtable

    ''' <summary>
    ''' Merged lines are removed, so the result can have fewer lines than the input. Every remaining
    ''' line, the last included, ends with CRLF, and an empty array gives an empty string.
    ''' </summary>
    Public Function BuildIndentedText(ByVal sourceLines As String()) As String
        Dim itemsList As New ArrayList
        For Each line As String In sourceLines
            Dim et As New LineNode(line)
            itemsList.Add(et)
        Next

        ' Linking must come first, because both later passes read Next and Previous.
        VsToolHelpers.LinkListNodes(itemsList)
        ClassifyNodes(itemsList)
        ResolveBlocks(itemsList)
        Dim builder As New Text.StringBuilder
        For Each item As LineNode In itemsList
            builder.Append(item.Current)
            builder.Append(vbCrLf)
        Next
        Return builder.ToString
    End Function

    ''' <summary>
    ''' A single pass in which the level drops before a line is written for closers and
    ''' continuations, and rises after it for openers, so an opener indents only the lines that
    ''' follow it. Nodes to drop are gathered in removeList and removed after the loop, since
    ''' removing from an ArrayList during For Each raises an exception. If an exception reaches the
    ''' handler, it is shown and the collected removals are not applied.
    ''' </summary>
    Public Sub ResolveBlocks(ByRef list As ArrayList)
        Try
            Dim level As Integer = 0
            Dim lastElement As LineNode = Nothing
            Dim prevElement As LineNode = Nothing
            Dim removeList As New ArrayList
            Dim blockStack As New Stack
            For Each element As LineNode In list
                ' Indexes starts with the node's own position and grows as other lines are merged
                ' into it.
                element.Indexes = New ArrayList
                element.Indexes.Add(element.Index)
                Dim cmd As LineKind = element.CmdId
                prevElement = element.Previous
                ' Text is stripped of surrounding whitespace so that FixIndent applies the indent
                ' from scratch.
                Dim text As String = Trim(element.Current)
                text = VsToolHelpers.TrimWhitespace(text)
                ' Continuation lines are written one level back to line up with their opener,
                ' except comma continuations and single-line forms.
                If element.IsBlockContinuation() AndAlso Not element.IsCommaContinuation AndAlso Not element.IsSingleLine Then
                    level = level - 1
                End If
                If element.IsCondContinuation AndAlso AppSettings.AlignEndWithIf Then
                    level = level - 1
                End If

                Dim isCom As Boolean = element.IsCommand()
                Select Case cmd
                    ' Kind None follows CommentIndentStyle: None leaves the text flush left,
                    ' OneSpace uses the level, and TwoSpaces uses one level less. At level 0
                    ' TwoSpaces passes -1, the loop in FixIndent runs zero times, and the text
                    ' gets no indent.
                    Case LineKind.None
                        Select Case AppSettings.CommentIndentStyle
                            Case IndentMode.None
                            Case IndentMode.OneSpace
                                FixIndent(text, level)
                            Case IndentMode.TwoSpaces
                                FixIndent(text, level - 1)
                            Case Else
                                ProjectHelpers.DoNothing()
                        End Select
                    ' Else lines are written with no indent at all.
                    Case LineKind.Else
                    Case Else
                        ' For command lines the first two characters are dropped and the rest is
                        ' trimmed and indented. The marker "' " is then put before the indent, so
                        ' it sits in column one, and a line of two characters or fewer becomes
                        ' only the marker plus the indent.
                        If isCom Then
                            If text.Length > 2 Then
                                text = VsToolHelpers.TrimWhitespace(Mid(text, 3))
                            Else
                                text = String.Empty
                            End If
                            If isCom Then
                                FixIndent(text, level)
                            End If
                            text = "' " & text
                        Else
                            FixIndent(text, level)
                        End If
                End Select
                element.Current = text

                ' One-line blocks and FirstOfMulti lines open nothing, so they leave the level
                ' unchanged.
                If cmd = LineKind.Begin OrElse element.IsBeginLine Then
                    If Not element.IsOneLineBlock AndAlso Not element.FirstOfMulti Then
                        level = level + 1
                    End If
                End If

                ' With AlignEndWithIf, If and When_ON lines add a level here that condition
                ' continuations (above) and ClosesCondition (below) take back.
                If cmd = LineKind.If OrElse cmd = LineKind.When_ON Then
                    If AppSettings.AlignEndWithIf Then
                        level = level + 1
                    End If
                End If
                If (AppSettings.AlignWhenElseWithCase) Then
                    If prevElement IsNot Nothing AndAlso prevElement.IsCondCont Then
                        level = level + 1
                    End If
                End If

                If AppSettings.AlignWhenElseWithCase AndAlso element.IsBlockContinuation Then
                    level = level - 1
                End If
                If element.ClosesCondition(cmd) AndAlso AppSettings.AlignEndWithIf Then
                    level = level - 1
                End If

                ' A removable block drops both this node and its matching closer, reached through
                ' element.Next.BlockEnd from ClassifyNodes. If the closer holds more than "}",
                ' only its first character is cut, so "} x" becomes " x".
                If element.IsRemovableBlock Then
                    removeList.Add(element)
                    Dim closer As LineNode = element.Next.BlockEnd
                    Dim closerText As String = closer.Current.Trim
                    If closerText = "}" Then
                        removeList.Add(closer)
                    Else
                        closer.Current = Mid(closerText, 2)
                    End If
                ElseIf element.IsOpenBraceLine Then
                    Dim target As LineNode = lastElement
                    While target IsNot Nothing AndAlso removeList.Contains(target)
                        target = target.Previous
                    End While
                    If target IsNot Nothing Then
                        target.AppendText("{")
                        target.Indexes.Add(element.Index)
                        removeList.Add(element)
                    End If
                ElseIf element.IsJoinToPrevious Then
                    lastElement.AppendText(element.Current.Trim)
                    lastElement.Indexes.Add(element.Index)
                    removeList.Add(element)
                End If

                ' A node pushed here raises the level for the lines that follow until the
                ' unwinding below takes it off.
                If Not element.EndOfBlock AndAlso prevElement IsNot Nothing AndAlso Not prevElement.IsCondCont Then
                    level = level + 1
                    blockStack.Push(element)
                End If
                ' When a line is a block continuation or its code ends in ";", the pending levels
                ' are taken off. After a block end, the stack is popped down to the first closed
                ' node, one level per popped node, so with a stack [closed A, open B] the level
                ' drops by 2. Otherwise every pending level goes at once, so three pushed nodes
                ' drop the level by 3.
                If blockStack.Count > 0 Then
                    If element.IsBlockContinuation OrElse Right(element.GetCode(), 1) = ";" Then
                        If prevElement IsNot Nothing AndAlso prevElement.IsBlockEnd Then
                            While Not CType(blockStack.Pop, LineNode).IsBlockClosed
                                level = level - 1
                                If blockStack.Count = 0 Then
                                    Exit While
                                End If
                            End While
                            level = level - 1
                        Else
                            level = level - blockStack.Count
                            blockStack = New Stack
                        End If
                    End If
                End If

                lastElement = element
            Next

            For Each element As LineNode In removeList
                list.Remove(element)
            Next

        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Call this after IndentSize or IndentStyle changes, because both caches otherwise keep the
    ''' old strings.
    ''' </summary>
    Public Sub ResetState()
        _dic = New Hashtable
        SetIndent(String.Empty)
    End Sub

    Private Function GetIndent() As String
        ' In VB, = treats Nothing as equal to String.Empty, so the first call builds the unit.
        ' With IndentSize 4 and Spaces the unit is four spaces, and with IndentSize 0 it stays
        ' empty and is rebuilt on each call.
        If _indentString = String.Empty Then
            For i As Integer = 1 To AppSettings.IndentSize
                _indentString &= CStr(IIf(AppSettings.IndentStyle = IndentStyle.Spaces, " ", vbTab))
            Next
        End If
        Return _indentString
    End Function

    Private Sub SetIndent(ByVal text As String)
        _indentString = text
    End Sub

    ''' <summary>
    ''' Prefixes every CRLF-separated line of text with level indent units, and a level of 0 or less
    ''' gives no indent. With 4-space units at level 2, "a" + CRLF + "b" becomes eight spaces + "a",
    ''' CRLF, eight spaces + "b". On an exception, text keeps its input value because it is assigned
    ''' only at the end.
    ''' </summary>
    Private Sub FixIndent(ByRef text As String, ByVal level As Integer)
        Try
            Dim indent As String = String.Empty
            If _dic.Contains(level) Then
                indent = CStr(_dic(level))
            Else
                For i As Integer = 1 To level
                    indent &= GetIndent()
                Next
                _dic.Add(level, indent)
            End If
            Dim items As String() = Split(text, vbCrLf)
            Dim builder As New System.Text.StringBuilder
            Dim ctr As Integer = 0
            For Each item As String In items
                If ctr > 0 Then
                    builder.Append(vbCrLf)
                End If
                builder.Append(indent)
                builder.Append(item)
                ctr = ctr + 1
            Next
            text = builder.ToString
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' openList acts as a stack of open blocks, and each node's Parent is the top of that stack
    ''' when the node is reached. An End_Block line is linked both ways with the top opener, given
    ''' the end kind that matches the opener's kind, and the opener is popped. A closer met while
    ''' the stack is empty is left unpaired.
    ''' </summary>
    Public Sub ClassifyNodes(ByVal list As ArrayList)
        Dim openList As New ArrayList
        Dim nextElement As LineNode
        Dim opener As LineNode
        For Each element As LineNode In list
            If openList.Count > 0 Then
                element.Parent = CType(openList(openList.Count - 1), LineNode)
            End If
            Select Case element.DetectKind()
                ' A Begin line pushes the node after it, not itself. A Declaration there becomes a
                ' Namespace when FindUnquotedIndex reports a positive position for an unquoted
                ' ".".
                Case LineKind.Begin
                    nextElement = element.Next
                    If nextElement Is Nothing Then
                        ProjectHelpers.DoNothing()
                    ElseIf nextElement.IsCommandLine Then
                        openList.Add(nextElement)
                    ElseIf nextElement.CmdId = LineKind.Declaration AndAlso VsToolHelpers.FindUnquotedIndex(nextElement.Current, ".") > 0 Then
                        nextElement.CmdId = LineKind.Namespace
                        openList.Add(nextElement)
                    Else
                        openList.Add(nextElement)
                        ' CheckTwoPartEnd is called only for its effect on the node, and its
                        ' result is not used here.
                        nextElement.CheckTwoPartEnd()
                    End If
                Case LineKind.End_Block
                    If openList.Count = 0 Then
                        ProjectHelpers.DoNothing()
                    Else
                        opener = CType(openList(openList.Count - 1), LineNode)
                        element.BlockStart = opener
                        opener.BlockEnd = element
                        Select Case opener.CmdId
                            Case LineKind.Sub
                                element.CmdId = LineKind.End_Sub
                            Case LineKind.Function
                                element.CmdId = LineKind.End_Function
                            Case LineKind.Property
                                element.CmdId = LineKind.End_Property
                            Case LineKind.Select_Case
                                element.CmdId = LineKind.End_Select
                            Case LineKind.Structure
                                element.CmdId = LineKind.End_Structure
                            Case LineKind.Try
                                element.CmdId = LineKind.End_Try
                            Case LineKind.Catch
                                element.CmdId = LineKind.End_Catch
                            Case LineKind.Finally
                                element.CmdId = LineKind.End_Finally
                            Case LineKind.Module
                                element.CmdId = LineKind.End_Module
                            Case LineKind.Interface
                                element.CmdId = LineKind.End_Interface
                            Case LineKind.For
                                element.CmdId = LineKind.Next
                            Case LineKind.Do
                                element.CmdId = LineKind.Loop
                            Case LineKind.While
                                element.CmdId = LineKind.End_While
                            Case LineKind.With
                                element.CmdId = LineKind.End_With
                            Case LineKind.Namespace
                                element.CmdId = LineKind.End_Namespace
                            Case LineKind.Enum
                                element.CmdId = LineKind.End_Enum
                            Case LineKind.SyncLock
                                element.CmdId = LineKind.End_SyncLock
                            Case LineKind.Using
                                element.CmdId = LineKind.End_Using
                            Case LineKind.Get
                                element.CmdId = LineKind.End_Get
                            Case LineKind.Set
                                element.CmdId = LineKind.End_Set
                            Case LineKind.Case
                                element.CmdId = LineKind.End_Case
                            Case LineKind.Event
                                element.CmdId = LineKind.End_Event
                            Case LineKind.Class
                                element.CmdId = LineKind.End_Class
                            Case LineKind.Operator
                                element.CmdId = LineKind.End_Operator
                            Case Else
                                ' Opener kinds not listed above get End_TwoPart or plain
                                ' End_Block, depending on CheckTwoPartEnd.
                                If opener.CheckTwoPartEnd() Then
                                    element.CmdId = LineKind.End_TwoPart
                                Else
                                    element.CmdId = LineKind.End_Block
                                End If
                        End Select
                        openList.RemoveAt(openList.Count - 1)
                    End If
                ' A declaration ending in "{" opens a block, and one ending in "}" pops the top
                ' opener without linking to it.
                Case LineKind.Declaration
                    If element.Current.EndsWith("{") Then
                        openList.Add(element)
                    ElseIf element.Current.EndsWith("}") Then
                        If openList.Count > 0 Then
                            openList.RemoveAt(openList.Count - 1)
                        Else
                            ProjectHelpers.DoNothing()
                        End If
                    End If
                Case Else
                    ' A lone catch or finally line whose innermost open node is a Try is
                    ' reclassified, but it is not pushed as an opener.
                    If element.Current.Trim = "catch" AndAlso element.Parent IsNot Nothing AndAlso element.Parent.CmdId = LineKind.Try Then
                        element.CmdId = LineKind.Catch
                    ElseIf element.Current.Trim = "finally" AndAlso element.Parent IsNot Nothing AndAlso element.Parent.CmdId = LineKind.Try Then
                        element.CmdId = LineKind.Finally
                    End If
            End Select
        Next
    End Sub

End Module
