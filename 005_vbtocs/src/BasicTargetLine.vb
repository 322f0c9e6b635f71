''' <summary>
''' Represents one line of C#-style text as a node in a doubly linked list of lines, works out what
''' kind of statement the line is, and answers the structural and layout questions used when the
''' output is reformatted. Classify looks at the trimmed text, its first word and the next two
''' non-blank, non-comment lines, then falls back to ClassifyTargetLine, and stores the result in
''' LineClassification. Nearly every other predicate reads only that stored value, so lines must be
''' classified before the navigation, switch, catch and brace queries give meaningful answers. The
''' block links EndingLine and ClosesLine are read here but never assigned, so other code must fill
''' them in before NextStatement, ShouldRemoveBrackets and the end-of-block checks can do more than
''' return their fallbacks. Formatting answers combine these classifications with
''' ApplicationSettings flags for braces, keyword placement and indentation.
''' </summary>
Public Class BasicTargetLine

    ''' <summary>
    ''' Raw text, including indentation and any trailing comment; CommentOutLine, ForcePublic and
    ''' AddToEndBeforeComments rewrite it in place, and none of them reclassifies the line
    ''' afterwards.
    ''' </summary>
    Public Text As String                   ' the actual code in the original VB source line.
    ''' <summary>
    ''' Neighbour links of the doubly linked list; every navigation and block scan in this class
    ''' walks these, and Nothing marks either end of the list.
    ''' </summary>
    Public NextTargetLine As BasicTargetLine
    Public PreviousTargetLine As BasicTargetLine
    Public LineNumber As Integer

    ''' <summary>
    ''' Set True by each classifying branch of Classify and False only when the fallback classifier
    ''' throws; no method in this class reads it back.
    ''' </summary>
    Protected LineClassified As Boolean     ' false if text hasn't been analyzed yet
    ''' <summary>
    ''' Read by every Is... predicate; it keeps the enum's default value until Classify runs, so
    ''' predicates on an unclassified line see that default rather than the line's real kind.
    ''' </summary>
    Public LineClassification As TargetLineType   ' e.g., tlCOMMENT, tlIF, ... 
    Public IsStub As Boolean

    ''' <summary>
    ''' Backing fields for UsedLines and AvailableLines, which create them on first read.
    ''' </summary>
    Protected m_UsedLines As Hashtable
    Protected m_AvailableLines As Hashtable
    ''' <summary>
    ''' EndingLine is followed by NextStatement and ShouldRemoveBrackets to reach the end of a block
    ''' begun here, and ClosesLine is read by the end-of-block layout checks; this class never
    ''' assigns either, so both stay Nothing until other code links them.
    ''' </summary>
    Public ClosesLine As BasicTargetLine
    Public EndingLine As BasicTargetLine
    Public ParentLine As BasicTargetLine
    Public LineNumbersBeforeReformat As ArrayList

    Public Sub New()
    End Sub

    Public Sub New(ByVal text As String)
        MyClass.New()
        Me.Text = text
    End Sub

    ''' <summary>
    ''' Base-class defaults: a plain line reports no continuation and is not dead; derived line
    ''' types can override both.
    ''' </summary>
    Public Overridable Function VbHasLineContinuation() As Boolean
        Return False
    End Function

    Public Overridable Function IsDead() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' True for kinds that open a braced body; the answer depends only on the stored
    ''' classification, so an unclassified line reports False unless the enum's default member is
    ''' listed here.
    ''' </summary>
    Public Function IsStartingBlock() As Boolean
        Select Case LineClassification
            Case TargetLineType.ELSE, TargetLineType.FOREACH, TargetLineType.IF, _
                TargetLineType.CATCH, TargetLineType.USING, TargetLineType.SWITCH, _
                TargetLineType.NAMESPACE, TargetLineType.CLASS, TargetLineType.ENUM, _
                TargetLineType.INTERFACE, TargetLineType.METHOD, TargetLineType.PROPERTY, _
                TargetLineType.PROPERTY_GET, TargetLineType.PROPERTY_SET, TargetLineType.STRUCT, _
                TargetLineType.DO, TargetLineType.FINALLY, TargetLineType.FOR, TargetLineType.LOCK, _
                TargetLineType.TRY, TargetLineType.WHILE, TargetLineType.EVENT_ADD, _
                TargetLineType.EVENT_REMOVE
                Return True
            ' An event opens a block only when the next significant line is already classified as
            ' a lone "{" (an event with add/remove accessors); otherwise it is treated as a single
            ' statement. The next line must be classified before this line is asked.
            Case TargetLineType.EVENT
                If NextSignificantTargetLine() IsNot Nothing Then
                    If NextSignificantTargetLine.IsStartingBracket Then
                        Return True
                    End If
                    Return False
                End If
                Return False
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Decides the line's kind in a fixed order: whole-line tests, then the first word, then a
    ''' label test, then lookahead at the next two significant lines for properties and methods, and
    ''' finally ClassifyTargetLine. Each match stores the kind, sets LineClassified and returns at
    ''' once, so the earliest matching rule wins.
    ''' </summary>
    Public Function Classify() As TargetLineType
        Dim ct As String
        Dim nextLine As BasicTargetLine

        ' Trimmed text is used for every test below; Text itself is left unchanged.
        ct = Trim(Text)

        If ct = "" Then
            LineClassification = TargetLineType.BLANK
            LineClassified = True
            Return LineClassification
        ElseIf Len(ct) > 1 Then
            If Left(ct, 2) = "//" Then
                LineClassification = TargetLineType.COMMENT
                LineClassified = True
                Return LineClassification
            ElseIf Left(ct, 1) = "#" Then
                LineClassification = TargetLineType.CONDITIONAL_COMPILATION
                LineClassified = True
                Return LineClassification
            End If
        End If

        ' Exact whole-line matches: a brace or "else" alone on its line.
        Select Case ct
            Case "{"
                LineClassification = TargetLineType.STARTING_BRACKET
                LineClassified = True
                Return LineClassification
            Case "}"
                LineClassification = TargetLineType.ENDING_BRACKET
                LineClassified = True
                Return LineClassification
            Case "else"
                LineClassification = TargetLineType.ELSE
                LineClassified = True
                Return LineClassification
        End Select

        ' get the first word if any
        Dim i As Integer
        ' Because ct is trimmed, a space can never be at position 1, so i > 1 whenever the line
        ' has more than one word; a one-word line (for example "break;" or "try") skips the
        ' keyword table entirely.
        i = InStr(ct, " ")
        ' i = 0 if there is no space

        Dim word As String = ""
        If i > 1 Then
            word = Left(ct, i - 1)
            Select Case word
                Case "if"
                    LineClassification = TargetLineType.IF
                    LineClassified = True
                    Return LineClassification
                Case "using"
                    LineClassification = TargetLineType.USING
                    LineClassified = True
                    Return LineClassification
                Case "foreach"
                    LineClassification = TargetLineType.FOREACH
                    LineClassified = True
                    Return LineClassification
                Case "return"
                    LineClassification = TargetLineType.RETURN
                    LineClassified = True
                    Return LineClassification
                Case "switch"
                    LineClassification = TargetLineType.SWITCH
                    LineClassified = True
                    Return LineClassification
                Case "namespace"
                    LineClassification = TargetLineType.NAMESPACE
                    LineClassified = True
                    Return LineClassification
                Case "get"
                    LineClassification = TargetLineType.PROPERTY_GET
                    LineClassified = True
                    Return LineClassification
                Case "set"
                    LineClassification = TargetLineType.PROPERTY_SET
                    LineClassified = True
                    Return LineClassification
                Case "class"
                    LineClassification = TargetLineType.CLASS
                    LineClassified = True
                    Return LineClassification
                Case "case"
                    LineClassification = TargetLineType.CASE
                    LineClassified = True
                    Return LineClassification
                Case "catch"
                    LineClassification = TargetLineType.CATCH
                    LineClassified = True
                    Return LineClassification
                ' Matches only when "default:" is followed by more text on the same line, e.g.
                ' "default: break;"; a bare "default:" has no space and so falls through to the
                ' lookahead and fallback rules.
                Case "default:"
                    LineClassification = TargetLineType.DEFAULT
                    LineClassified = True
                    Return LineClassification
                Case "event"
                    LineClassification = TargetLineType.EVENT
                    LineClassified = True
                    Return LineClassification
                ' A line such as "else if (x)" has first word "else" and is therefore classified
                ' ELSE, not IF.
                Case "else"
                    LineClassification = TargetLineType.ELSE
                    LineClassified = True
                    Return LineClassification
                Case "do"
                    LineClassification = TargetLineType.DO
                    LineClassified = True
                    Return LineClassification
                Case "enum"
                    LineClassification = TargetLineType.ENUM
                    LineClassified = True
                    Return LineClassification
                Case "finally"
                    LineClassification = TargetLineType.FINALLY
                    LineClassified = True
                    Return LineClassification
                Case "for"
                    LineClassification = TargetLineType.FOR
                    LineClassified = True
                    Return LineClassification
                Case "interface"
                    LineClassification = TargetLineType.INTERFACE
                    LineClassified = True
                    Return LineClassification
                Case "lock"
                    LineClassification = TargetLineType.LOCK
                    LineClassified = True
                    Return LineClassification
                Case "struct"
                    LineClassification = TargetLineType.STRUCT
                    LineClassified = True
                    Return LineClassification
                Case "try"
                    LineClassification = TargetLineType.TRY
                    LineClassified = True
                    Return LineClassification
                Case "break"
                    LineClassification = TargetLineType.BREAK
                    LineClassified = True
                    Return LineClassification
                ' A trailing semicolon separates the tail of a do-loop from a loop header: "while
                ' (x);" gives WHILE_END_DO, "while (x)" gives WHILE.
                Case "while"
                    If ct.Substring(ct.Length - 1, 1) = ";" Then
                        LineClassification = TargetLineType.WHILE_END_DO
                        LineClassified = True
                        Return LineClassification
                    Else
                        LineClassification = TargetLineType.WHILE
                        LineClassified = True
                        Return LineClassification
                    End If
            End Select

            ' A first word ending in ":" that is not "default:" and has no "(" is a label: "retry:
            ' x = 1;" gives LABEL, while "f(a: 1)" does not. A label alone on its line has no
            ' space, never reaches here, and is left to the later rules.
            If word.Substring(word.Length - 1, 1) = ":" Then
                If word <> "default:" Then
                    If InStr(word, "(") = 0 Then
                        LineClassification = TargetLineType.LABEL
                        LineClassified = True
                        Return LineClassification
                    End If
                End If
            End If
        End If

        ' Lookahead texts default to "" so the comparisons below still work when the line is near
        ' the end of the list.
        Dim nextLn, nextNextLn As String

        nextLn = ""
        nextNextLn = ""
        ' NextSignificantTargetLine skips blank and "//" lines by their text, not by their
        ' classification, so lookahead works even though the following lines have not been
        ' classified yet.
        nextLine = NextSignificantTargetLine()
        If nextLine IsNot Nothing Then
            nextLn = Trim(nextLine.Text)
            nextLine = nextLine.NextSignificantTargetLine
            If nextLine IsNot Nothing Then
                nextNextLn = Trim(nextLine.Text)
            End If
        End If

        ' A property header is a line followed by "{" and then an accessor: "public int Count",
        ' "{", "get" gives PROPERTY.
        If nextLn = "{" Then
            If nextNextLn = "get" OrElse nextNextLn = "set" Then
                LineClassification = TargetLineType.PROPERTY
                LineClassified = True
                Return LineClassification

            End If
            ' Also catches accessors with a body on the same line: "get { return n; }" or "get{"
            ' split on space and "{" give "get" as the first piece.
            Dim temp As String() = nextNextLn.Split(New Char() {" "c, "{"c})
            If temp.Length > 0 Then
                If temp(0) = "get" OrElse temp(0) = "set" Then
                    LineClassification = TargetLineType.PROPERTY
                    LineClassified = True
                    Return LineClassification
                End If
            End If
        End If

        ' A line ending in ")" whose next significant line is "{" is taken as a method header,
        ' e.g. "void Run()" then "{". ct is non-empty here because blank lines returned earlier,
        ' so Substring is in range.
        If ct.Substring(ct.Length - 1, 1) = ")" Then
            If nextLn = "{" Then
                LineClassification = TargetLineType.METHOD
                LineClassified = True
                Return LineClassification
            End If
        End If

        ' Everything not settled above goes to ClassifyTargetLine with the trimmed text and both
        ' lookahead lines.
        Try

            LineClassification = CType(ClassifyTargetLine(ct, nextLn, nextNextLn), TargetLineType)
            LineClassified = True
            Return LineClassification

        Catch ex As Exception
            ' If the fallback throws, the stored LineClassification is left as it was and
            ' UNDETERMINED is only returned, not stored.
            LineClassified = False
            Return TargetLineType.UNDETERMINED
        End Try

    End Function

    ' Here are functions which depend on having some surrounding context.
    ' They may assume that associated links, block lists, etc. have been set up.

    Public Property UsedLines() As Hashtable
        Get
            ' Created on demand so callers can add entries without null checks; assigning Nothing
            ' through the setter just means the next read creates a fresh empty table.
            If m_UsedLines Is Nothing Then
                m_UsedLines = New Hashtable
            End If
            Return m_UsedLines
        End Get
        Set(ByVal value As Hashtable)
            m_UsedLines = value
        End Set
    End Property

    Public Property AvailableLines() As Hashtable
        Get
            ' Same on-demand creation as UsedLines.
            If m_AvailableLines Is Nothing Then
                m_AvailableLines = New Hashtable
            End If
            Return m_AvailableLines
        End Get
        Set(ByVal value As Hashtable)
            m_AvailableLines = value
        End Set
    End Property

    ''' <summary>
    ''' Like PreviousSignificantTargetLine but also steps over directive lines, returning the
    ''' nearest earlier line that is neither blank, a comment, nor a directive, or Nothing.
    ''' </summary>
    Public Function PreviousSignificantTargetLineNoCompilerDirectives() As BasicTargetLine
        Dim tl As BasicTargetLine

        tl = PreviousSignificantTargetLine()

        Do While tl IsNot Nothing
            ' Tests the raw text, so a directive is recognised only when "#" is its very first
            ' character; an indented "#if" is not skipped here.
            If tl.Text.Length > 0 AndAlso Left(tl.Text, 1) = "#" Then
                tl = tl.PreviousSignificantTargetLine
            Else
                Exit Do
            End If
        Loop

        Return tl
    End Function

    ''' <summary>
    ''' Walks backwards past blank lines and lines classified COMMENT. Unlike the forward walk, it
    ''' relies on classification, so earlier lines must already be classified for comments to be
    ''' skipped.
    ''' </summary>
    Public Function PreviousSignificantTargetLine() As BasicTargetLine
        Dim tl As BasicTargetLine

        Try

            tl = PreviousTargetLine
            While tl IsNot Nothing
                If ((tl.Text.Trim() <> "") And Not tl.IsCommentStatement()) Then
                    Return tl
                End If
                tl = tl.PreviousTargetLine
            End While
            ' Reached only when the start of the list is hit, so tl is Nothing here.
            Return tl
        Catch Ex As Exception
            HandleException(Ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Walks forward past blank lines and lines whose trimmed text starts with "//", judging by
    ''' text alone so it is usable on lines not yet classified (Classify depends on this).
    ''' </summary>
    Public Function NextSignificantTargetLine() As BasicTargetLine
        Dim tl As BasicTargetLine
        Dim tlt As String

        Try
            tl = NextTargetLine
            While tl IsNot Nothing
                tlt = tl.Text.Trim()
                ' Both skip cases jump to the advance step, so only a significant line reaches the
                ' Return below.
                If tlt = "" Then
                    GoTo SkipLine
                Else
                    If tlt.Length > 1 Then
                        If Left(tlt, 2) = "//" Then
                            GoTo SkipLine
                        End If
                    End If
                End If
                Return tl
SkipLine:
                tl = tl.NextTargetLine
            End While
            Return tl
        Catch Ex As Exception
            HandleException(Ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' For a block-opening line, jumps over the whole block: with "if (x)" whose EndingLine is the
    ''' closing "}", the result is the first significant line after that "}". If EndingLine is unset
    ''' or is the last significant line, this falls back to the next significant line, which is
    ''' inside the block.
    ''' </summary>
    Public Function NextStatement() As BasicTargetLine
        If IsStartingBlock Then
            If EndingLine IsNot Nothing Then
                If EndingLine.NextSignificantTargetLine IsNot Nothing Then
                    Return EndingLine.NextSignificantTargetLine
                End If
            End If
            Return NextSignificantTargetLine()
        End If
        Return NextSignificantTargetLine()
    End Function

    ''' <summary>
    ''' Returns the second space-separated word of the text after tabs and CRLFs become spaces, or
    ''' "" when there is none or on error.
    ''' </summary>
    Public Function SecondWord() As String
        Dim i As String
        Dim a() As String

        Try


            i = Text
            i = Replace(i, vbTab, " ")
            i = Replace(i, vbCrLf, " ")
            If IsNothing(i) Then
                Return ""
            End If
            i = Trim(i)
            ' Splitting on a single space keeps empty entries, so "return  x;" (two spaces) yields
            ' "" as the second word rather than "x;".
            a = Split(i, " ")
            If UBound(a) >= 1 Then
                SecondWord = Trim(a(1))
            Else
                SecondWord = ""
            End If
        Catch Ex As Exception
            HandleException(Ex)
            Return ""

        End Try
    End Function

    Public Function IsCaseStatement() As Boolean
        Try
            Return (LineClassification = TargetLineType.CASE)
        Catch Ex As Exception
            HandleException(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the last character of the whole trimmed text, trailing comment included: "if (x) {"
    ''' is True, and so is "a = 1; // {".
    ''' </summary>
    Public Function EndsWithStartingBracket() As Boolean
        Dim ct As String

        ct = Trim(Text)

        If ct.Length = 0 Then
            Return False
        End If
        If Right(ct, 1) = "{" Then
            Return True
        End If

        Return False
    End Function

    Public Function IsLabelStatement() As Boolean
        Return (LineClassification = TargetLineType.LABEL)
    End Function

    Public Function IsCommentStatement() As Boolean
        Return (LineClassification = TargetLineType.COMMENT)
    End Function

    Public Function IsCatchStatement() As Boolean
        Return (LineClassification = TargetLineType.CATCH)
    End Function

    Public Function IsSwitchStatement() As Boolean
        Return (LineClassification = TargetLineType.SWITCH)
    End Function

    Public Function IsReturnStatement() As Boolean
        Return (LineClassification = TargetLineType.RETURN)
    End Function

    Public Function IsDefaultStatement() As Boolean
        Return (LineClassification = TargetLineType.DEFAULT)
    End Function

    Public Function IsUsingStatement() As Boolean
        Return (LineClassification = TargetLineType.USING)
    End Function

    Public Function IsIfStatement() As Boolean
        Return (LineClassification = TargetLineType.IF)
    End Function

    Public Function IsElseStatement() As Boolean
        Return (LineClassification = TargetLineType.ELSE)
    End Function

    Public Function IsForEachStatement() As Boolean
        Return (LineClassification = TargetLineType.FOREACH)
    End Function

    Public Function IsStartingBracket() As Boolean
        Return (LineClassification = TargetLineType.STARTING_BRACKET)
    End Function

    ' is an ending bracket or an END <block statement> line.
    Public Function IsEndingBracket() As Boolean

        ' Classify itself only assigns ENDING_BRACKET among these kinds; the END_ kinds are not
        ' assigned anywhere in this class.
        Select Case LineClassification
            Case TargetLineType.ENDING_BRACKET, TargetLineType.END_CATCH, _
                TargetLineType.END_CLASS, TargetLineType.END_DO, TargetLineType.END_ELSE, _
                TargetLineType.END_ENUM, TargetLineType.END_FINALLY, _
                TargetLineType.END_FOR, TargetLineType.END_FOREACH, _
                TargetLineType.END_IF, TargetLineType.END_INTERFACE, TargetLineType.END_LOCK, _
                TargetLineType.END_METHOD, TargetLineType.END_NAMESPACE, _
                TargetLineType.END_PROPERTY, TargetLineType.END_PROPERTY_GET, _
                TargetLineType.END_PROPERTY_SET, _
                TargetLineType.END_SWITCH, TargetLineType.END_TRY, _
                TargetLineType.END_USING, TargetLineType.END_WHILE, TargetLineType.END_EVENT, _
                TargetLineType.END_EVENT_ADD, TargetLineType.END_EVENT_REMOVE
                Return True
            Case Else : Return False

        End Select
    End Function

    Public Function IsNamespaceStatement() As Boolean
        Return (LineClassification = TargetLineType.NAMESPACE)
    End Function

    Public Function IsConditionalCompilationStatement() As Boolean
        Return (LineClassification = TargetLineType.CONDITIONAL_COMPILATION)
    End Function

    Public Function IsEndSelectStatement() As Boolean
        Return (LineClassification = TargetLineType.END_SWITCH)
    End Function

    ' determines if line is the last executable line in a case block.
    Public Function IsCaseEndingStatement(Optional ByVal lineType As TargetLineType = TargetLineType.UNDETERMINED) As Boolean
        Dim lt As TargetLineType
        Dim pt As TargetLineType

        ' A caller can pass lineType to test the line as if it were of another kind; UNDETERMINED,
        ' the default, means use the stored kind.
        If lineType = TargetLineType.UNDETERMINED Then
            lt = LineClassification
        Else
            lt = lineType
        End If

        If lt = TargetLineType.STARTING_BRACKET Then
            Return False
        End If

        ' This blank-line test uses the stored kind, not lt, so a blank line straight after a
        ' switch header is never a case ending.
        If LineClassification = TargetLineType.BLANK Then
            If PreviousSignificantTargetLine() IsNot Nothing Then
                If Me.PreviousSignificantTargetLine.IsSwitchStatement Then
                    Return False
                End If
            End If
        End If

        ' The last line of the list counts as ending its case block.
        If NextTargetLine Is Nothing Then
            Return True 'hit end of function)
        End If

        ' Looks at the immediately following raw line, not the next significant one: "break;"
        ' followed directly by "case 2:" gives True, but a blank line between them gives False.
        pt = NextTargetLine.LineClassification

        If pt = TargetLineType.CASE OrElse pt = TargetLineType.DEFAULT Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Extracts the text between "case" and the first ":": for "case 5:" i is 1 and j is 7, so Mid
    ''' reads 2 characters from position 5, giving " 5", trimmed to "5".
    ''' </summary>
    Private Function CaseExpression() As String
        Dim i, j As Integer
        Dim t As String

        Try

            i = InStr(Text, "case")
            j = InStr(Text, ":")
            ' With no ":" the length is negative, Mid throws, and the handler returns "".
            t = Mid(Text, i + 4, j - i - 4)
            Return Trim(t)
        Catch Ex As Exception
            HandleException(Ex)
            Return ""
        End Try
    End Function

    ' Return True if there is a Catch block.
    Public Function CommentOutCatchBlock() As Boolean
        Dim TL As BasicTargetLine
        Dim nestCtr As Integer

        ' Only catch lines are processed; the catch header itself is commented out first.
        If Not Me.IsCatchStatement Then
            Return False
        End If

        nestCtr = 0

        Me.CommentOutLine()

        ' The scan counts lines classified as lone "{" and "}" to find the catch block's closing
        ' brace. Commenting a line does not reclassify it, so brace lines already commented still
        ' count for nesting.
        TL = NextTargetLine
        Do
            ' Example: "catch (Exception e)", "{", "Log();", "}" goes to depth 1 at "{", stays
            ' there for "Log();", and returns True after commenting the "}" that brings depth back
            ' to 0.
            If TL.IsStartingBracket Then
                nestCtr += 1
            End If
            If TL.IsEndingBracket Then
                nestCtr -= 1
                If nestCtr = 0 Then  ' end of catch block
                    TL.CommentOutLine()
                    Return True
                End If
            End If
            TL.CommentOutLine()
            TL = TL.NextTargetLine
        Loop While TL IsNot Nothing
        Return False
    End Function

    ''' <summary>
    ''' Walks back over raw lines to the nearest line classified SWITCH, with no nesting check,
    ''' returning Nothing when none exists.
    ''' </summary>
    Private Function FindPrevSwitchStatement() As BasicTargetLine
        Dim TL As BasicTargetLine

        Try

            TL = PreviousTargetLine
            ' If there is no previous line at all, the first test throws and the handler returns
            ' Nothing.
            Do Until TL.IsSwitchStatement
                TL = TL.PreviousTargetLine
                If IsNothing(TL) Then
                    Return Nothing
                End If
            Loop
            Return TL
        Catch Ex As Exception
            HandleException(Ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Called on a case line; collects every following raw line, blanks and comments included,
    ''' until the next case or default at the same depth, or the "}" that closes the switch.
    ''' Example: "case 1:", "x();", "break;", "case 2:" gives [x();, break;].
    ''' </summary>
    Public Function FindCaseBlock() As ArrayList
        Dim TL As BasicTargetLine
        Dim CB As ArrayList = New ArrayList
        Dim nestCtr As Integer

        Try
            TL = NextTargetLine
            nestCtr = 0
            Do While TL IsNot Nothing
                If TL.IsStartingBracket Then
                    nestCtr += 1
                End If
                If TL.IsEndingBracket Then
                    nestCtr -= 1
                    ' Depth -1 means a "}" closed the enclosing switch body; it is not added to
                    ' the list.
                    If nestCtr = -1 Then
                        Exit Do
                    End If
                End If
                If (TL.IsCaseStatement AndAlso nestCtr = 0) OrElse (TL.IsDefaultStatement AndAlso nestCtr = 0) Then
                    Exit Do
                End If
                CB.Add(TL)
                TL = TL.NextTargetLine
            Loop
            Return CB
        Catch Ex As Exception
            HandleException(Ex)
            Return CB
        End Try
    End Function

    ''' <summary>
    ''' Same scan and stopping rules as FindCaseBlock, meant to be called on a default line; the
    ''' result ends at the switch's closing brace or at a later case label at the same depth.
    ''' </summary>
    Public Function FindDefaultBlock() As ArrayList
        Dim TL As BasicTargetLine
        Dim CB As ArrayList = New ArrayList
        Dim NestCtr As Integer

        Try
            TL = NextTargetLine
            NestCtr = 0
            Do While TL IsNot Nothing
                If TL.IsStartingBracket Then
                    NestCtr += 1
                End If
                If TL.IsEndingBracket Then
                    NestCtr -= 1
                    If NestCtr = -1 Then
                        Exit Do
                    End If
                End If
                If (TL.IsCaseStatement AndAlso NestCtr = 0) OrElse (TL.IsDefaultStatement AndAlso NestCtr = 0) Then
                    Exit Do
                End If
                CB.Add(TL)
                TL = TL.NextTargetLine
            Loop
            Return CB
        Catch Ex As Exception
            HandleException(Ex)
            Return CB
        End Try
    End Function

    ''' <summary>
    ''' Returns the default label at the current depth, or the "}" that closes the switch when no
    ''' default follows, or Nothing if the list ends first.
    ''' </summary>
    Private Function FindDefaultStatement() As BasicTargetLine
        Dim TL As BasicTargetLine
        Dim nestCtr As Integer

        TL = NextTargetLine
        nestCtr = 0
        Do While Not TL Is Nothing
            If TL.IsStartingBracket Then
                nestCtr += 1
            End If
            If TL.IsEndingBracket Then
                nestCtr -= 1
                If nestCtr = -1 Then
                    Return TL
                End If
            End If
            If TL.IsDefaultStatement AndAlso nestCtr = 0 Then
                Return TL
            End If
            TL = TL.NextTargetLine
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the nearest earlier line classified FOREACH, stopping with Nothing at the first
    ''' method or property header. Nesting is not checked, so a foreach whose block closed earlier
    ''' in the same method is still returned.
    ''' </summary>
    Public Function ContainingForEachLine() As BasicTargetLine
        Dim TL As BasicTargetLine
        TL = PreviousTargetLine

        Do While TL IsNot Nothing
            If TL.LineClassification = TargetLineType.PROPERTY OrElse TL.LineClassification = TargetLineType.METHOD Then
                Return Nothing
            ElseIf TL.IsForEachStatement() Then
                Return TL
            End If
            TL = TL.PreviousTargetLine
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the nearest earlier INTERFACE line anywhere before this one, with no boundary or
    ''' nesting check.
    ''' </summary>
    Public Function ContainingInterfaceLine() As BasicTargetLine
        Dim TL As BasicTargetLine
        TL = PreviousTargetLine

        Do While Not IsNothing(TL)
            If TL.LineClassification = TargetLineType.INTERFACE Then
                Return TL
            End If
            TL = TL.PreviousTargetLine
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' Prefixes "//" to the raw text, so indentation ends up after the comment marker;
    ''' LineClassification is not changed.
    ''' </summary>
    Public Sub CommentOutLine()
        Text = "//" + Text
    End Sub

    ''' <summary>
    ''' Puts "public" at the front of the trimmed text unless it already starts with "public ".
    ''' Lines starting with "protected " keep that modifier.
    ''' </summary>
    Public Sub ForcePublic()
        Dim ct As String
        ct = Text.Trim()
        If ct Like "public *" Then Exit Sub

        If ct Like "private *" Then
            ' "private " is 8 characters, so Mid from 9 keeps the rest: "private int x;" becomes
            ' "public int x;".
            ct = "public " + Mid(ct, 9)
        ElseIf ct Like "protected *" Then
            ct = "protected " + Mid(ct, 11)
        Else
            ct = "public " + ct
        End If
        ' Text is replaced by the trimmed form, so the line's original indentation is lost.
        Text = ct
    End Sub

    ''' <summary>
    ''' Unlinks the line by joining its neighbours; it does nothing when the line is first or last,
    ''' and its own links are left pointing at the old neighbours.
    ''' </summary>
    Public Sub Delete()
        If NextTargetLine Is Nothing Then Exit Sub
        If PreviousTargetLine Is Nothing Then
            Exit Sub
        End If

        NextTargetLine.PreviousTargetLine = PreviousTargetLine
        PreviousTargetLine.NextTargetLine = NextTargetLine
    End Sub

    ''' <summary>
    ''' With case labels not indented, True for the line right after a switch header (by significant
    ''' lines), i.e. the switch's opening brace.
    ''' </summary>
    Public Function SwitchWithNonIndentedCaseLabels() As Boolean
        If ApplicationSettings.IndentCaseLabels Then
            Return False
        End If

        Dim tl As BasicTargetLine

        tl = PreviousSignificantTargetLine()

        If tl Is Nothing Then
            Return False
        ElseIf tl.LineClassification = TargetLineType.SWITCH Then
            Return True
        End If

        Return False

    End Function

    ' Returns true if start of block needs to be indented in
    ' original, but not in C# version.
    Public Function StartOfNonIndentedBlock() As Boolean
        Dim tl As BasicTargetLine
        If ApplicationSettings.IndentBlockContents Then       ' true for Visual Basic
            Return False
        End If

        ' True when the previous significant line is one of the listed block headers or ends with
        ' "=>". SWITCH and type headers are not in the list, so their opening lines give False.
        tl = PreviousSignificantTargetLine()
        If tl Is Nothing Then
            Return False
        Else

            Select Case tl.LineClassification
                Case TargetLineType.CATCH, TargetLineType.ELSE, TargetLineType.FOREACH, TargetLineType.IF, _
                    TargetLineType.USING, TargetLineType.DO, TargetLineType.FINALLY, _
                    TargetLineType.FOR, TargetLineType.LOCK, TargetLineType.METHOD, _
                    TargetLineType.PROPERTY_GET, TargetLineType.PROPERTY_SET, TargetLineType.TRY, _
                    TargetLineType.WHILE, TargetLineType.EVENT_ADD, TargetLineType.EVENT_REMOVE
                    Return True
                Case Else
                    ' A lambda whose header line ends with "=>" is treated like a block header
                    ' here.
                    If tl.StartOfMultiLineLambda Then
                        Return True
                    End If
                    Return False
            End Select
        End If
    End Function

    ' Returns true if end of block needs to be indented in
    ' original, but not in C# version.
    Public Function EndOfNonIndentedBlock() As Boolean
        If ApplicationSettings.IndentBlockContents Then       ' true for Visual Basic
            Return False
        End If
        ' Needs ClosesLine; asks whether the first significant line after ClosesLine starts a
        ' non-indented block, which in turn looks back at the line before it, so the answer
        ' depends on the kind of ClosesLine or of a comment-free line before it.
        If ClosesLine Is Nothing Then
            Return False
        End If
        If ClosesLine.NextSignificantTargetLine Is Nothing Then
            Return False
        End If
        If ClosesLine.NextSignificantTargetLine.StartOfNonIndentedBlock() Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Mirror of EndOfNonIndentedBlock for switch bodies, using SwitchWithNonIndentedCaseLabels on
    ''' the line after ClosesLine.
    ''' </summary>
    Public Function EndOfSwitchWithNonIndentedCaseLabels() As Boolean
        If ApplicationSettings.IndentCaseLabels Then ' true for Visual Basic
            Return False
        End If
        If (ClosesLine Is Nothing) Then
            Return False
        End If
        If (ClosesLine.NextSignificantTargetLine Is Nothing) Then
            Return False
        End If
        If ClosesLine.NextSignificantTargetLine.SwitchWithNonIndentedCaseLabels() Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' True for "}" alone and for lines such as "} else" or "});".
    ''' </summary>
    Public Function StartsWithClosingBrace() As Boolean
        If Text.Trim Like "}*" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' False for kinds that can legally govern a single unbraced statement; every other kind keeps
    ''' its braces.
    ''' </summary>
    Public Function BracketsNecessaryForOneStatementBlock() As Boolean

        Select Case LineClassification
            Case TargetLineType.IF, TargetLineType.ELSE, TargetLineType.FOR, _
                TargetLineType.FOREACH, TargetLineType.WHILE, TargetLineType.USING, _
                TargetLineType.DO, TargetLineType.LOCK
                Return False
            Case Else
                Return True
        End Select

    End Function

    ' Assume I am an open brace.

    Public Function ShouldRemoveBrackets() As Boolean
        Dim tl As BasicTargetLine
        Dim ntl As BasicTargetLine
        Dim words() As String
        Try
            ' Applies only to an opening brace, and only when braces in control blocks are used
            ' only when necessary.
            If LineClassification = TargetLineType.STARTING_BRACKET Then
                If ApplicationSettings.BracesInControlBlocks = BracesInControlBlocksType.When_Necessary Then
                    tl = Me.PreviousSignificantTargetLine

                    ' The "EndingLine" property can be null, if the original program lacks a closing brace for a block
                    If tl Is Nothing OrElse tl.EndingLine Is Nothing Then Return False

                    If (tl IsNot Nothing) AndAlso (Not tl.BracketsNecessaryForOneStatementBlock) Then

                        ntl = NextSignificantTargetLine()
                        ' The body must hold exactly one statement: the statement after the first
                        ' inner line must be the header's EndingLine. Example: "if (x)", "{",
                        ' "y();", "}" with EndingLine the "}" passes this test.
                        If ntl IsNot Nothing AndAlso ntl.NextStatement() Is tl.EndingLine Then
                            ' A label or a nested for or foreach as the only statement keeps its
                            ' braces.
                            If ntl.LineClassification = TargetLineType.LABEL Then
                                Return False
                            ElseIf ntl.LineClassification = TargetLineType.FOREACH OrElse ntl.LineClassification = TargetLineType.FOR Then
                                Return False
                            End If
                            ' Removing braces around an inner if when the outer if has an else
                            ' would bind that else to the inner if, so the braces stay.
                            If tl.LineClassification = TargetLineType.IF AndAlso ntl.LineClassification = TargetLineType.IF AndAlso tl.IfStatementHasElse Then
                                Return False
                            End If

                            ' A body line of two words that both start with letters, where the
                            ' first has no "(" and is not return or goto, looks like a declaration
                            ' such as "int y = 1;", which C# does not allow as a lone embedded
                            ' statement, so the braces stay.
                            words = ntl.Text.Trim().Split(New Char() {" "c, vbTab(0)})
                            If words.Length > 1 Then
                                If words(0) <> "return" AndAlso words(0) <> "goto" AndAlso Len(words(0)) > 0 AndAlso Len(words(1)) > 0 AndAlso Char.IsLetter(words(0).Chars(0)) AndAlso Char.IsLetter(words(1).Chars(0)) AndAlso InStr(words(0), "(") = 0 Then
                                    Return False
                                End If
                            End If
                            Return True
                        End If
                    End If
                End If
            End If
            Return False
        Catch Ex As Exception
            HandleException(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Decides by the first significant line after the if header that is at depth 0 and not a brace
    ''' line.
    ''' </summary>
    Private Function IfStatementHasElse() As Boolean
        Dim tl As BasicTargetLine
        Dim nestingLevel As Integer

        If Not LineClassification = TargetLineType.IF Then
            Return False
        End If

        tl = NextSignificantTargetLine
        nestingLevel = 0
        ' Example: "if (x)", "{", "a;", "}", "else" reaches depth 1, ignores "a;", returns to 0 at
        ' "}", and then finds "else", giving True. Unbraced "if (x)", "a;", "else" stops at "a;"
        ' and gives False.
        Do While tl IsNot Nothing
            If tl.IsStartingBracket Then
                nestingLevel += 1
            ElseIf tl.IsEndingBracket Then
                nestingLevel -= 1
            ElseIf nestingLevel = 0 Then
                If tl.IsElseStatement Then
                    Return True
                Else
                    Return False
                End If
            End If
            tl = tl.NextSignificantTargetLine
        Loop
        Return False

    End Function

    ' I am an open brace.
    Public Function PutOpeningBraceOnPreceedingLine() As Boolean
        Dim tl As BasicTargetLine

        ' Three independent checks: a lone opening brace moves up onto the previous significant
        ' line when the matching setting (types, methods or control blocks) says it should not be
        ' on a new line and that line is of the matching kind.
        If Not ApplicationSettings.OpeningBraceOnNewLineForTypes AndAlso IsStartingBracket() Then
            tl = PreviousSignificantTargetLine()
            If tl IsNot Nothing AndAlso tl.IsType() Then
                Return True
            End If
        End If
        If Not ApplicationSettings.OpeningBraceOnNewLineForMethods AndAlso IsStartingBracket() Then
            tl = PreviousSignificantTargetLine()
            If tl IsNot Nothing AndAlso tl.IsMethod() Then
                Return True
            End If
        End If
        If Not ApplicationSettings.OpeningBraceOnNewLineForControlBlocks AndAlso IsStartingBracket() Then
            tl = PreviousSignificantTargetLine()
            If tl IsNot Nothing AndAlso tl.IsControlBlock() Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Decides whether an else, catch or finally line joins the previous line, giving "} else";
    ''' this needs the previous significant line, comments removed, to end with "}".
    ''' </summary>
    Public Function PutKeywordOnPreceedingLine() As Boolean
        Dim tl As BasicTargetLine

        tl = PreviousSignificantTargetLine()
        If tl Is Nothing Then
            Return False
        Else
            ' TextWithoutComments may keep trailing spaces before the comment, so TrimEnd is
            ' needed before checking the last character.
            If Right(tl.TextWithoutComments().TrimEnd(), 1) <> "}" Then
                Return False
            End If
            ' in C#, ('}' + newline + keyword) is always at the end of a block
            ' so if the PrevioueSignificantTargetLine is not a closing line,
            ' then the keyword ("else", "catch", "finally") should start a new line.
        End If

        If Not ApplicationSettings.ElseOnNewLine AndAlso IsElseStatement() Then
            Return True
        ElseIf Not ApplicationSettings.CatchOnNewLine AndAlso IsCatchStatement() Then
            Return True
        ElseIf Not ApplicationSettings.FinallyOnNewLine AndAlso LineClassification = TargetLineType.FINALLY Then
            Return True
        End If
        Return False
    End Function

    Public Function TextWithoutComments() As String
        Dim i As Integer

        ' CommentPosition is treated as a 1-based position with 0 meaning no comment: for "x = 1;
        ' // note" it would be 8, and Left returns "x = 1; " with its trailing space.
        i = CommentPosition()
        Select Case i
            Case 0
                Return Me.Text
            Case 1
                Return ""
            Case Else
                Return Left(Text, i - 1)
        End Select
    End Function

    ''' <summary>
    ''' Delegates the "//" search to SearchTargetLineFor on the raw text.
    ''' </summary>
    Public Function CommentPosition() As Integer
        Return SearchTargetLineFor(Text, "//")
    End Function

    ''' <summary>
    ''' Appends s before any trailing comment, keeping indentation. Example: "foo(a) // c" with s
    ''' ";" has the comment at 8, giving "foo(a) ; // c"; with no comment the result is the text,
    ''' one space, and s.
    ''' </summary>
    Public Sub AddToEndBeforeComments(ByVal s As String)
        Dim i As Integer

        i = CommentPosition()
        If i = 0 Then
            Text = Text.TrimEnd + " " + s.Trim()
        Else
            Text = Left(Text, i - 1).TrimEnd() + " " + s.Trim() + " " + Mid(Text, i).Trim()
        End If
    End Sub

    ''' <summary>
    ''' Namespaces count as types here, so their opening brace follows the types setting in
    ''' PutOpeningBraceOnPreceedingLine.
    ''' </summary>
    Public Function IsType() As Boolean
        Select Case LineClassification
            Case TargetLineType.NAMESPACE, TargetLineType.CLASS, TargetLineType.ENUM, _
                TargetLineType.INTERFACE, TargetLineType.STRUCT
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Property headers and their get and set accessors count as methods for brace placement.
    ''' </summary>
    Public Function IsMethod() As Boolean
        Select Case LineClassification
            Case TargetLineType.METHOD, TargetLineType.PROPERTY, TargetLineType.PROPERTY_GET, _
                TargetLineType.PROPERTY_SET
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Unlike StartOfNonIndentedBlock, this list includes SWITCH but not the event accessors.
    ''' </summary>
    Public Function IsControlBlock() As Boolean
        Select Case LineClassification
            Case TargetLineType.CATCH, TargetLineType.ELSE, TargetLineType.FOREACH, TargetLineType.IF, _
                TargetLineType.SWITCH, TargetLineType.USING, TargetLineType.DO, _
                TargetLineType.FINALLY, TargetLineType.FOR, TargetLineType.LOCK, _
                TargetLineType.TRY, TargetLineType.WHILE
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' True when the trimmed text, with any trailing "//" comment removed, ends with "=&gt;":
    ''' "Action a = () =&gt; // go" qualifies.
    ''' </summary>
    Public Function StartOfMultiLineLambda() As Boolean
        Dim tlt As String
        Dim n As Integer

        tlt = Text.Trim()
        n = SearchTargetLineFor(tlt, "//")
        ' A result of 1 means the whole trimmed line is a comment; it is not stripped, so such a
        ' line counts only if its comment itself ends with "=>".
        If n > 1 Then
            tlt = Left(tlt, n - 1).Trim
        End If
        If tlt.Length > 1 AndAlso Right(tlt, 2) = "=>" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
