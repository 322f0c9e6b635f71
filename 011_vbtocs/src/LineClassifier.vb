Imports System.Runtime.InteropServices


''' <summary>
''' Calls go to native Cdecl entry points; strings pass as ANSI by default.
''' </summary>
Module LineClassifier

    ''' <summary>
    ''' The TargetLineType (as Integer) of one trimmed line of C#, line, told from its first
    ''' keyword once modifiers are skipped; nextLine and lineAfter are the next two significant
    ''' lines, which tell a method or property header from a statement.
    ''' </summary>
    Public Function ClassifyTargetLine(ByVal line As String, ByVal nextLine As String, ByVal lineAfter As String) As Integer
        ' Null inputs become empty strings and all three are trimmed, so ClassifyCSharpLine can
        ' compare with "" and test StartsWith without null checks; CInt turns the TargetLineType
        ' member into its Integer value.
        Return CInt(ClassifyCSharpLine(If(line, "").Trim(), If(nextLine, "").Trim(), If(lineAfter, "").Trim()))
    End Function

    ''' <summary>
    ''' Leading words matched here are skipped before the keyword is read. The match is exact and
    ''' case-sensitive, so "public static class X" reaches "class", but "Public" would not be
    ''' skipped.
    ''' </summary>
    Private ReadOnly CSharpModifiers As String() = {"public", "private", "protected", "internal", "static", "abstract", "virtual", "override", "sealed", "extern", "unsafe", "readonly", "partial", "const", "volatile", "async", "implicit", "explicit"}

    ' The line up to a // comment that is outside string and char literals.
    Private Function CSharpCode(ByVal line As String) As String
        ' Holds the quote character that opened the current string or char literal; the zero Char
        ' that Nothing gives means the scan is outside any literal.
        Dim inString As Char = Nothing
        Dim verbatim As Boolean = False
        Dim i As Integer = 0
        Do While i < line.Length
            Dim c As Char = line(i)
            If inString <> Nothing Then
                ' In a regular string or char literal a backslash escapes the next character, so
                ' that character is skipped; for example, the quote in "a\"b" does not end the
                ' literal.
                If c = "\"c AndAlso Not verbatim Then
                    i += 1
                ElseIf c = inString Then
                    ' Inside a verbatim string a doubled quote is an escaped quote, so the second
                    ' quote is skipped and the literal stays open.
                    If verbatim AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        i += 1
                    Else
                        inString = Nothing
                    End If
                End If
            ElseIf c = """"c OrElse c = "'"c Then
                inString = c
                ' A string counts as verbatim only when its opening quote directly follows "@";
                ' there, backslashes are plain characters.
                verbatim = (c = """"c AndAlso i > 0 AndAlso line(i - 1) = "@"c)
            ElseIf c = "/"c AndAlso i + 1 < line.Length AndAlso line(i + 1) = "/"c Then
                ' The first // found outside a literal cuts the line; for example, x = "a//b"; //
                ' note gives x = "a//b";.
                Return line.Substring(0, i).Trim()
            End If
            i += 1
        Loop
        ' Reached when no comment starts outside a literal, including when a literal is never
        ' closed; the whole line is kept.
        Return line.Trim()
    End Function

    Private Function ClassifyCSharpLine(ByVal line As String, ByVal nextLine As String, ByVal lineAfter As String) As TargetLineType
        If line = "" Then Return TargetLineType.BLANK
        If line.StartsWith("//") OrElse line.StartsWith("/*") Then Return TargetLineType.COMMENT
        If line.StartsWith("#") Then Return TargetLineType.CONDITIONAL_COMPILATION
        Dim code As String = CSharpCode(line)
        If code = "" Then Return TargetLineType.COMMENT
        ' A lone opening brace is classed before any keyword parsing. Braces that trail a header
        ' are handled by the header checks below.
        If code = "{" Then Return TargetLineType.STARTING_BRACKET
        If code.StartsWith("}") Then
            Dim rest As String = code.Substring(1).Trim()
            ' The closing brace of a do loop, as in "} while (x > 0);". Any other line starting
            ' with "}", such as "} else {", is an ending bracket.
            If rest.StartsWith("while") AndAlso rest.EndsWith(";") Then Return TargetLineType.WHILE_END_DO
            Return TargetLineType.ENDING_BRACKET
        End If
        ' A line wholly in square brackets, such as an attribute, gets no specific type.
        If code.StartsWith("[") AndAlso code.EndsWith("]") Then Return TargetLineType.UNDETERMINED

        ' Skip the modifiers; "new" is a modifier only after another one.
        Dim words As String() = code.Split(New Char() {" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
        Dim w As Integer = 0
        ' The loop stops before the last word, so at least one word always remains. "new" is
        ' skipped only when it is not first: in "public new void F()" it is skipped, but "new
        ' Foo();" keeps it. For "public static void Main()", w ends at 2.
        Do While w < words.Length - 1 AndAlso (Array.IndexOf(CSharpModifiers, words(w)) >= 0 OrElse (w > 0 AndAlso words(w) = "new"))
            w += 1
        Loop
        ' Rejoining with single spaces collapses runs of spaces and tabs; w is kept for the checks
        ' below.
        Dim rest2 As String = String.Join(" ", words, w, words.Length - w)
        Dim k As Integer = 0
        ' The keyword is the leading run of letters, digits and underscores, so "if(x)" gives
        ' keyword "if" with after "(x)", and "else{" gives "else".
        Do While k < rest2.Length AndAlso (Char.IsLetterOrDigit(rest2(k)) OrElse rest2(k) = "_"c)
            k += 1
        Loop
        Dim keyword As String = rest2.Substring(0, k)
        Dim after As String = rest2.Substring(k).Trim()

        Select Case keyword
            Case "namespace" : Return TargetLineType.NAMESPACE
            Case "class" : Return TargetLineType.CLASS
            Case "interface" : Return TargetLineType.INTERFACE
            Case "struct" : Return TargetLineType.STRUCT
            Case "enum" : Return TargetLineType.ENUM
            Case "event" : Return TargetLineType.EVENT
            Case "if" : Return TargetLineType.IF
            Case "else" : Return TargetLineType.ELSE
            Case "switch" : Return TargetLineType.SWITCH
            Case "case" : Return TargetLineType.CASE
            Case "for" : Return TargetLineType.FOR
            Case "foreach" : Return TargetLineType.FOREACH
            Case "do" : Return TargetLineType.DO
            Case "try" : Return TargetLineType.TRY
            Case "catch" : Return TargetLineType.CATCH
            Case "finally" : Return TargetLineType.FINALLY
            Case "lock" : Return TargetLineType.LOCK
            Case "return" : Return TargetLineType.RETURN
            Case "break" : Return TargetLineType.BREAK
            Case "while"
                ' A while line ending in ";" closes a do loop. Otherwise it opens a loop.
                If code.EndsWith(";") Then Return TargetLineType.WHILE_END_DO
                Return TargetLineType.WHILE
            Case "using"
                ' "using X;" is a directive, "using (...)" a block.
                If after.StartsWith("(") Then Return TargetLineType.USING
                Return TargetLineType.UNDETERMINED
            Case "default"
                ' Only "default:" is a switch label here. Other uses of default fall through to
                ' the checks after the Select.
                If after.StartsWith(":") Then Return TargetLineType.DEFAULT
            Case "get"
                ' Matches "get", "get {" and "get;". Other forms, such as "get => x;", fall
                ' through to the later checks.
                If after = "" OrElse after.StartsWith("{") OrElse after.StartsWith(";") Then Return TargetLineType.PROPERTY_GET
            Case "set"
                If after = "" OrElse after.StartsWith("{") OrElse after.StartsWith(";") Then Return TargetLineType.PROPERTY_SET
            Case "add"
                ' A bare "add" (no ";") can only open an event accessor.
                If w = 0 AndAlso (after = "" OrElse after.StartsWith("{")) Then Return TargetLineType.EVENT_ADD
            Case "remove"
                If w = 0 AndAlso (after = "" OrElse after.StartsWith("{")) Then Return TargetLineType.EVENT_REMOVE
        End Select

        ' "label:" alone or before a statement (not "::" nor "? :").
        If w = 0 AndAlso keyword <> "" AndAlso after.StartsWith(":") AndAlso Not after.StartsWith("::") Then Return TargetLineType.LABEL

        ' A header without a closing ";" followed by a block: a property when the block starts
        ' with get or set, a method when the header has a parameter list.
        If Not code.EndsWith(";") AndAlso (nextLine = "{" OrElse code.EndsWith("{")) Then
            ' When the header ends with "{", the block's first line is nextLine. Otherwise
            ' nextLine is the lone "{" and the first line inside is lineAfter. Example: "public
            ' int X", "{", "get { return x; }" gives inner "get { return x; }".
            Dim inner As String = If(code.EndsWith("{"), nextLine, lineAfter)
            ' Splitting on space, "{" and ";" turns "get;", "get{" and "get {" all into "get".
            Dim innerWord As String = inner.Split(New Char() {" "c, "{"c, ";"c})(0)
            If innerWord = "get" OrElse innerWord = "set" Then Return TargetLineType.PROPERTY
            If innerWord = "add" OrElse innerWord = "remove" Then Return TargetLineType.EVENT
            ' Needs a parameter list, no "=", and at least two words from w on. "void Main()"
            ' gives the words void and Main(), so 1 < 2 and it is a method. "public Foo(int a)"
            ' gives METHOD with w = 1 and three words. A bare "Foo()" fails the word count, and
            ' "var f = Go(" fails the "=" test.
            If code.Contains("(") AndAlso Not code.Contains("=") AndAlso w + 1 < words.Length Then Return TargetLineType.METHOD
        End If
        ' Any line no rule recognises, including plain statements and field declarations, ends
        ' here.
        Return TargetLineType.UNDETERMINED
    End Function


    ''' <summary>
    ''' With DllImport the empty body is never run. The declaration only supplies the signature used
    ''' to marshal the call to the named native export.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="ClassifyToken", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyToken(ByVal token As String) As Integer
    End Function

    ''' <summary>
    ''' Pass the state returned for one logical line as State for the next.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="ClassifyLogicalLine", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyLogicalLine(ByVal p As bp(), ByVal State As v, ByVal parensdepth As Integer, ByVal lineinfo As String) As v
    End Function

    ''' <summary>
    ''' ClassifyLogicalLine's token record (bp) and state (v). Their native layout is not known and
    ''' no code calls that entry; these declarations only let it compile.
    ''' </summary>
    Public Structure bp
        ''' <summary>
        ''' A single IntPtr field makes the structure pointer-sized, that is 4 or 8 bytes depending
        ''' on the process.
        ''' </summary>
        Public Data As IntPtr
    End Structure

    Public Structure v
        Public Data As IntPtr
    End Structure

    <DllImport("cdll.dll", EntryPoint:="SetIsVS2003", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetIsVS2003(ByVal b As Integer)
    End Sub

    <DllImport("cdll.dll", EntryPoint:="SetInEnumOff", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetInEnumOff()
    End Sub

    ''' <summary>
    ''' Boolean returns marshal as a four-byte BOOL, so any nonzero native result is True.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="IntegerMatch", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IntegerMatch(ByVal s As String) As Boolean
    End Function


    <DllImport("cdll.dll", EntryPoint:="IsCSharpIdentifier", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IsCSharpIdentifier(ByVal s As String) As Boolean
    End Function

    ''' <summary>
    ''' The line class of an undefined line: each class's Match is asked in turn, the more specific
    ''' forms first (End lines before the declarations whose keyword they repeat, Sub New before
    ''' Sub, declarations before statements, an assignment before a call), and the first that fits
    ''' builds the line from the undefined one. A line that nothing fits stays undefined. Errors are
    ''' reported only when raiseErrorEvents is set.
    ''' </summary>
    Public Function Classify(ByVal ul As UndefinedLine, ByVal raiseErrorEvents As Boolean) As LogicalLine
        ' An exception from any Match or constructor below leaves the chain at once; the Catch
        ' then returns ul unchanged.
        Try
            ' Order decides the result, since the first Match that returns True wins and no later
            ' test is tried.
            If BlankLine.Match(ul) Then Return New BlankLine(ul)
            If CommentLine.Match(ul) Then Return New CommentLine(ul)
            If AttributeLine.Match(ul) Then Return New AttributeLine(ul)
            If ConditionalCompilationLine.Match(ul) Then Return New ConditionalCompilationLine(ul)
            If RegionLine.Match(ul) Then Return New RegionLine(ul)
            If EndRegionLine.Match(ul) Then Return New EndRegionLine(ul)
            If OptionStrictLine.Match(ul) Then Return New OptionStrictLine(ul)
            If OptionExplicitLine.Match(ul) Then Return New OptionExplicitLine(ul)
            If OptionInferLine.Match(ul) Then Return New OptionInferLine(ul)
            If OptionCompareLine.Match(ul) Then Return New OptionCompareLine(ul)
            If ImportsLine.Match(ul) Then Return New ImportsLine(ul)

            ' Block ends.
            If EndClassLine.Match(ul) Then Return New EndClassLine(ul)
            If EndModuleLine.Match(ul) Then Return New EndModuleLine(ul)
            If EndNamespaceLine.Match(ul) Then Return New EndNamespaceLine(ul)
            If EndStructureLine.Match(ul) Then Return New EndStructureLine(ul)
            If EndInterfaceLine.Match(ul) Then Return New EndInterfaceLine(ul)
            If EndEnumLine.Match(ul) Then Return New EndEnumLine(ul)
            If EndSubLine.Match(ul) Then Return New EndSubLine(ul)
            If EndFunctionLine.Match(ul) Then Return New EndFunctionLine(ul)
            If EndOperatorLine.Match(ul) Then Return New EndOperatorLine(ul)
            If EndPropertyLine.Match(ul) Then Return New EndPropertyLine(ul)
            If EndGetLine.Match(ul) Then Return New EndGetLine(ul)
            If EndSetLine.Match(ul) Then Return New EndSetLine(ul)
            If EndIfLine.Match(ul) Then Return New EndIfLine(ul)
            If EndSelectLine.Match(ul) Then Return New EndSelectLine(ul)
            If EndWhileLine.Match(ul) Then Return New EndWhileLine(ul)
            If EndTryLine.Match(ul) Then Return New EndTryLine(ul)
            If EndWithLine.Match(ul) Then Return New EndWithLine(ul)
            If EndUsingLine.Match(ul) Then Return New EndUsingLine(ul)
            If EndSyncLockLine.Match(ul) Then Return New EndSyncLockLine(ul)
            If EndStatementLine.Match(ul) Then Return New EndStatementLine(ul)
            ' NextLine here is the line class. The nextLine parameter of ClassifyCSharpLine is out
            ' of scope, although VB would treat the two names alike.
            If NextLine.Match(ul) Then Return New NextLine(ul)
            If LoopLine.Match(ul) Then Return New LoopLine(ul)

            ' Declarations.
            If EnumMemberLine.Match(ul) Then Return New EnumMemberLine(ul)
            ' Namespace lines are found by their leading word alone rather than by a Match method.
            If ul.StartsWithWords("NAMESPACE") Then Return New NamespaceLine(ul)
            If ModuleLine.Match(ul) Then Return New ModuleLine(ul)
            If StructureLine.Match(ul) Then Return New StructureLine(ul)
            If InterfaceLine.Match(ul) Then Return New InterfaceLine(ul)
            If EnumLine.Match(ul) Then Return New EnumLine(ul)
            If InheritsLine.Match(ul) Then Return New InheritsLine(ul)
            If ImplementsLine.Match(ul) Then Return New ImplementsLine(ul)
            If DeclareLine.Match(ul) Then Return New DeclareLine(ul)
            If DelegateLine.Match(ul) Then Return New DelegateLine(ul)
            If ConstructorLine.Match(ul) Then Return New ConstructorLine(ul)
            If SubLine.Match(ul) Then Return New SubLine(ul)
            If FunctionLine.Match(ul) Then Return New FunctionLine(ul)
            If OperatorLine.Match(ul) Then Return New OperatorLine(ul)
            If PropertyLine.Match(ul) Then Return New PropertyLine(ul)
            If PropertyGetLine.Match(ul) Then Return New PropertyGetLine(ul)
            If PropertySetLine.Match(ul) Then Return New PropertySetLine(ul)
            ' After the routines: "Sub S(Of T As Class)" holds the Class keyword too.
            If ClassLine.Match(ul) Then Return New ClassLine(ul)
            If EventLine.Match(ul) Then Return New EventLine(ul)

            ' Exit statements.
            If ul.StartsWithWords("EXIT") Then
                ' The word after EXIT picks the class; for "Exit For" it is FOR, giving
                ' ExitForLine. Any other word leaves the Select with no result, and the line goes
                ' on to the tests below.
                Select Case ul.WordAt(ul.NextLogicalTokenIndex(ul.FirstStatementTokenIndex()))
                    Case "SUB" : Return New ExitSubLine(ul)
                    Case "FUNCTION" : Return New ExitFunctionLine(ul)
                    Case "PROPERTY" : Return New ExitPropertyLine(ul)
                    Case "DO" : Return New ExitDoLine(ul)
                    Case "FOR" : Return New ExitForLine(ul)
                    Case "WHILE" : Return New ExitWhileLine(ul)
                    Case "SELECT" : Return New ExitSelectLine(ul)
                    Case "TRY" : Return New ExitTryLine(ul)
                End Select
            End If

            ' Constant declarations are tried before variable declarations.
            If ConstantDeclarationLine.Match(ul) Then Return New ConstantDeclarationLine(ul)
            If VariableDeclarationLine.Match(ul) Then Return New VariableDeclarationLine(ul)

            ' Block statements.
            If IfThenLine.Match(ul) Then Return New IfThenLine(ul)
            If ElseIfLine.Match(ul) Then Return New ElseIfLine(ul)
            If ElseLine.Match(ul) Then Return New ElseLine(ul)
            If SelectLine.Match(ul) Then Return New SelectLine(ul)
            If CaseLine.Match(ul) Then Return New CaseLine(ul)
            ' For Each is tried before For because both lines start with FOR.
            If ForEachLine.Match(ul) Then Return New ForEachLine(ul)
            If ForLine.Match(ul) Then Return New ForLine(ul)
            If WhileLine.Match(ul) Then Return New WhileLine(ul)
            If DoLine.Match(ul) Then Return New DoLine(ul)
            If TryLine.Match(ul) Then Return New TryLine(ul)
            If CatchLine.Match(ul) Then Return New CatchLine(ul)
            If FinallyLine.Match(ul) Then Return New FinallyLine(ul)
            If WithLine.Match(ul) Then Return New WithLine(ul)
            If UsingLine.Match(ul) Then Return New UsingLine(ul)
            If SyncLockLine.Match(ul) Then Return New SyncLockLine(ul)

            ' Simple statements.
            If ReturnLine.Match(ul) Then Return New ReturnLine(ul)
            If ThrowLine.Match(ul) Then Return New ThrowLine(ul)
            If ContinueLine.Match(ul) Then Return New ContinueLine(ul)
            If GotoLine.Match(ul) Then Return New GotoLine(ul)
            ' The three On Error forms are tried in turn, each with its own Match.
            If OnErrorGotoLabelLine.Match(ul) Then Return New OnErrorGotoLabelLine(ul)
            If OnErrorGotoZeroLine.Match(ul) Then Return New OnErrorGotoZeroLine(ul)
            If OnErrorResumeNextLine.Match(ul) Then Return New OnErrorResumeNextLine(ul)
            If ResumeLine.Match(ul) Then Return New ResumeLine(ul)
            If ReDimLine.Match(ul) Then Return New ReDimLine(ul)
            If EraseLine.Match(ul) Then Return New EraseLine(ul)
            If RaiseEventLine.Match(ul) Then Return New RaiseEventLine(ul)
            If AddHandlerLine.Match(ul) Then Return New AddHandlerLine(ul)
            If RemoveHandlerLine.Match(ul) Then Return New RemoveHandlerLine(ul)
            If StopLine.Match(ul) Then Return New StopLine(ul)
            ' Labels are tried after every keyword statement, leaving only assignments and calls
            ' after them.
            If LabelLine.Match(ul) Then Return New LabelLine(ul)
            If AssignmentLine.Match(ul) Then Return New AssignmentLine(ul)
            If CallLine.Match(ul) Then Return New CallLine(ul)
            ' A line that no Match accepts comes back as the same UndefinedLine instance that was
            ' passed in.
            Return ul
        Catch ex As Exception
            ' HandleException runs only when raiseErrorEvents is set. Either way the exception is
            ' swallowed and the line comes back undefined.
            If raiseErrorEvents Then HandleException(ex)
            Return ul
        End Try
    End Function


End Module
