''' <summary>
''' One text line of a VB file (continued lines already joined into it). Parse splits it into
''' tokens and into statements at the colons, makes an UndefinedLine for each statement, classifies
''' its tokens and the line, and hangs the resulting logical lines into the file's line tree.
''' </summary>
Public Class PhysicalLine
    Inherits VBConverterObject

    Private m_Text As String
    Private m_LineNumber As Integer
    Private m_File As VBFile
    Private m_Continuations As ArrayList
    Private m_IsLastLine As Boolean
    Private m_LogicalLines As LogicalLineCollection

    ''' <summary>
    ''' One lexed token: its text, where it starts in the line and whether it lies inside an
    ''' attribute block.
    ''' </summary>
    Private Class LexedToken
        Public Value As String
        Public Pos As Integer
        Public InAttribute As Boolean
        Public Sub New(ByVal value As String, ByVal pos As Integer, ByVal inAttribute As Boolean)
            Me.Value = value
            Me.Pos = pos
            Me.InAttribute = inAttribute
        End Sub
    End Class

    ''' <summary>
    ''' The tokens of one statement of the line.
    ''' </summary>
    Private Class Statement
        Public StartPos As Integer
        Public EndPos As Integer
        Public Tokens As New List(Of LexedToken)
    End Class

    Public Sub New(ByVal text As String, ByVal lineNbr As Integer, ByVal vbFile As VBFile, ByVal continuations As ArrayList, ByVal isLastLine As Boolean)
        MyBase.New()
        If text Is Nothing Then text = ""
        m_Text = text
        m_LineNumber = lineNbr
        m_File = vbFile
        m_Continuations = continuations
        If m_Continuations Is Nothing Then m_Continuations = New ArrayList
        m_IsLastLine = isLastLine
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return m_Text
        End Get
    End Property

    Public ReadOnly Property LineNumber() As Integer
        Get
            Return m_LineNumber
        End Get
    End Property

    Public ReadOnly Property File() As VBFile
        Get
            Return m_File
        End Get
    End Property

    ''' <summary>
    ''' The columns of this line at which a continued VB line started.
    ''' </summary>
    Public ReadOnly Property Continuations() As ArrayList
        Get
            Return m_Continuations
        End Get
    End Property

    Public ReadOnly Property IsLastLine() As Boolean
        Get
            Return m_IsLastLine
        End Get
    End Property

    Public ReadOnly Property LogicalLines() As LogicalLineCollection
        Get
            If m_LogicalLines Is Nothing Then m_LogicalLines = New LogicalLineCollection
            Return m_LogicalLines
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New StringBuilder
        For Each ll As LogicalLine In LogicalLines.Contents
            If sb.Length > 0 Then sb.Append(vbCrLf)
            sb.Append(ll.ToTargetLanguageComplete())
        Next
        Return sb.ToString()
    End Function

#Region "Parse"

    ''' <summary>
    ''' Builds the logical lines of this text line. Each statement becomes an UndefinedLine placed
    ''' after the file's last logical line; its tokens are classified, then the line itself, and
    ''' the resulting line is added to its parent block (or to the file when it has none).
    ''' </summary>
    Public Sub Parse(ByVal raiseErrorEvents As Boolean)
        Try
            m_LogicalLines = New LogicalLineCollection
            Dim previousLine As LogicalLine = LastLogicalLineOfFile()
            For Each st As Statement In SplitIntoStatements(Lex(m_Text))
                Dim ul As New UndefinedLine(m_File, previousLine, Me)
                Dim stText As String = ""
                If st.EndPos > st.StartPos Then stText = m_Text.Substring(st.StartPos, st.EndPos - st.StartPos)
                ul.SetStatement(stText, st.StartPos)
                Dim index As Integer = 0
                For Each lt As LexedToken In st.Tokens
                    ul.Tokens.Add(New UndefinedToken(ul.Tokens, index, lt.Value, lt.InAttribute, lt.Pos))
                    index += 1
                Next
                ' Classified in order, so the classifier sees the classified tokens before each
                ' token and the undefined ones after it.
                For i As Integer = 0 To ul.Tokens.ContentsCount - 1
                    Dim ut As UndefinedToken = TryCast(ul.Tokens.Contents(i), UndefinedToken)
                    If ut Is Nothing Then Continue For
                    Dim t As Token = ut.ClassifyToken()
                    If t IsNot Nothing Then ul.Tokens.Replace(i, t)
                Next
                Dim ll As LogicalLine = Nothing
                Try
                    ll = ul.ClassifyLine(raiseErrorEvents)
                Catch ex As Exception
                    HandleException(ex)
                End Try
                If ll Is Nothing Then ll = ul
                m_LogicalLines.Add(ll)
                If ll.Parent IsNot Nothing Then
                    ll.Parent.LogicalLines.Add(ll)
                ElseIf m_File IsNot Nothing Then
                    m_File.LogicalLines.Add(ll)
                End If
                previousLine = ll
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function LastLogicalLineOfFile() As LogicalLine
        If m_File Is Nothing Then Return Nothing
        Dim pls As ArrayList = m_File.PhysicalLines.Contents
        For i As Integer = pls.Count - 1 To 0 Step -1
            Dim pl As PhysicalLine = CType(pls(i), PhysicalLine)
            If pl Is Me Then Continue For
            If pl.LogicalLines.ContentsCount > 0 Then Return pl.LogicalLines(pl.LogicalLines.ContentsCount - 1)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Splits the tokens into statements at the colons that separate statements. A colon right
    ''' after a label at the start of the line stays with the label. A line with no tokens gives
    ''' one empty statement (a blank or comment line).
    ''' </summary>
    Private Function SplitIntoStatements(ByVal tokens As List(Of LexedToken)) As List(Of Statement)
        Dim statements As New List(Of Statement)
        Dim st As New Statement
        st.StartPos = 0
        For Each lt As LexedToken In tokens
            If lt.Value = ":" AndAlso Not lt.InAttribute Then
                If statements.Count = 0 AndAlso st.Tokens.Count = 1 AndAlso IsLabelText(st.Tokens(0).Value) Then
                    ' "Label1:" or "10:" at the start of the line: the colon belongs to the label.
                    st.Tokens.Add(lt)
                    st.EndPos = lt.Pos + 1
                    statements.Add(st)
                    st = New Statement
                    st.StartPos = lt.Pos + 1
                    Continue For
                End If
                st.EndPos = lt.Pos
                If st.Tokens.Count > 0 Then statements.Add(st)
                st = New Statement
                st.StartPos = lt.Pos + 1
                Continue For
            End If
            If st.Tokens.Count = 0 Then st.StartPos = lt.Pos
            st.Tokens.Add(lt)
        Next
        st.EndPos = m_Text.Length
        If st.Tokens.Count > 0 OrElse statements.Count = 0 Then
            If st.Tokens.Count = 0 Then st.StartPos = 0
            statements.Add(st)
        End If
        Return statements
    End Function

    Private Shared Function IsLabelText(ByVal s As String) As Boolean
        If s.Length = 0 Then Return False
        If Char.IsDigit(s.Chars(0)) Then
            For Each c As Char In s
                If Not Char.IsDigit(c) Then Return False
            Next
            Return True
        End If
        If Not (Char.IsLetter(s.Chars(0)) OrElse s.Chars(0) = "_"c) Then Return False
        For Each c As Char In s
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c) Then Return False
        Next
        ' Keywords that may stand alone before a colon are statements, not labels.
        Select Case s.ToUpper
            Case "ELSE", "END", "STOP", "RETURN", "RESUME", "LOOP", "NEXT", "WEND", "TRY", "FINALLY", "DO", "CALL", "EXIT", "CONTINUE"
                Return False
        End Select
        Return True
    End Function

#End Region

#Region "Lexer"

    Private Shared ReadOnly m_ThreeCharOperators As String() = {"<<=", ">>="}
    Private Shared ReadOnly m_TwoCharOperators As String() = {"<>", "<=", ">=", ":=", "+=", "-=", "*=", "/=", "\=", "^=", "&=", "<<", ">>"}
    Private Const SingleCharOperators As String = "+-*/\^&=<>(){},.!?:;"

    ''' <summary>
    ''' Splits the text into tokens: words, numbers, string, character and date literals,
    ''' operators and a trailing comment. Attribute blocks ("&lt;...&gt;" before a declaration or
    ''' a parameter) mark their tokens InAttribute.
    ''' </summary>
    Private Function Lex(ByVal s As String) As List(Of LexedToken)
        Dim tokens As New List(Of LexedToken)
        Dim i As Integer = 0
        Dim n As Integer = s.Length
        Dim inAttribute As Boolean = False
        Dim attributeParenDepth As Integer = 0
        Dim statementStart As Boolean = True
        While i < n
            Dim c As Char = s.Chars(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
                Continue While
            End If
            Dim start As Integer = i
            Dim value As String

            If c = "'"c OrElse c = ChrW(&H2018) OrElse c = ChrW(&H2019) Then
                ' A comment runs to the end of the line.
                tokens.Add(New LexedToken(s.Substring(i), i, False))
                Exit While
            ElseIf c = """"c OrElse c = ChrW(&H201C) OrElse c = ChrW(&H201D) Then
                i = ScanString(s, i)
                ' "x"c is a Char literal.
                If i < n AndAlso (s.Chars(i) = "c"c OrElse s.Chars(i) = "C"c) AndAlso (i + 1 >= n OrElse Not IsIdentifierChar(s.Chars(i + 1))) Then i += 1
                value = s.Substring(start, i - start)
            ElseIf c = "#"c AndAlso statementStart AndAlso i + 1 < n AndAlso Char.IsLetter(s.Chars(i + 1)) Then
                ' A preprocessor directive: #Region, #If, #End, #Const ...
                i += 1
                While i < n AndAlso IsIdentifierChar(s.Chars(i))
                    i += 1
                End While
                value = s.Substring(start, i - start)
            ElseIf c = "#"c AndAlso IsDateLiteralAt(s, i) Then
                i = s.IndexOf("#"c, i + 1) + 1
                value = s.Substring(start, i - start)
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s.Chars(i + 1)) AndAlso Not PreviousIsOperand(tokens)) Then
                i = ScanNumber(s, i)
                value = s.Substring(start, i - start)
            ElseIf c = "&"c AndAlso i + 1 < n AndAlso "HhOoBb".IndexOf(s.Chars(i + 1)) >= 0 AndAlso i + 2 < n AndAlso Uri.IsHexDigit(s.Chars(i + 2)) Then
                ' &HFF, &O17, &B101
                i += 2
                While i < n AndAlso (Uri.IsHexDigit(s.Chars(i)))
                    i += 1
                End While
                i = ScanTypeSuffix(s, i)
                value = s.Substring(start, i - start)
            ElseIf c = "["c AndAlso s.IndexOf("]"c, i) > i + 1 AndAlso Not inAttribute Then
                ' An escaped identifier: [Date], [Stop]
                i = ScanDottedName(s, s.IndexOf("]"c, i) + 1)
                value = s.Substring(start, i - start)
            ElseIf Char.IsLetter(c) OrElse (c = "_"c AndAlso i + 1 < n AndAlso IsIdentifierChar(s.Chars(i + 1))) Then
                While i < n AndAlso IsIdentifierChar(s.Chars(i))
                    i += 1
                End While
                value = s.Substring(start, i - start)
                If value.ToUpper = "REM" AndAlso (i >= n OrElse Char.IsWhiteSpace(s.Chars(i))) Then
                    tokens.Add(New LexedToken(s.Substring(start), start, False))
                    Exit While
                End If
                ' A dotted name (System.Console.WriteLine) is one token; Me.x, MyBase.New and the
                ' members of the type keywords (String.Format) keep their parts apart.
                If Array.IndexOf(m_NoDottedNameWords, value.ToUpper) = -1 Then i = ScanDottedName(s, i)
                value = s.Substring(start, i - start)
                ' A type character directly after the name: Left$, count%, total@ ...
                If i < n AndAlso "$%&@!#".IndexOf(s.Chars(i)) >= 0 AndAlso (i + 1 >= n OrElse (Not IsIdentifierChar(s.Chars(i + 1)) AndAlso s.Chars(i + 1) <> "="c AndAlso s.Chars(i + 1) <> """"c)) Then
                    i += 1
                    value = s.Substring(start, i - start)
                End If
            ElseIf c = "_"c Then
                ' A line continuation left in the text: the rest of the line follows on.
                i += 1
                Continue While
            Else
                value = Nothing
                For Each op As String In m_ThreeCharOperators
                    If String.CompareOrdinal(s, i, op, 0, 3) = 0 Then value = op
                Next
                If value Is Nothing Then
                    For Each op As String In m_TwoCharOperators
                        If String.CompareOrdinal(s, i, op, 0, 2) = 0 Then
                            value = op
                            Exit For
                        End If
                    Next
                End If
                If value Is Nothing Then value = c.ToString()
                ' Inside an attribute, ">=" and ">>" are the end of the block followed by "=" or
                ' another ">".
                If inAttribute AndAlso value.Length > 1 AndAlso value.StartsWith(">") Then value = ">"
                i += value.Length
            End If

            ' Attribute blocks open at the start of a statement, before a parameter or after As.
            If value = "<" AndAlso Not inAttribute AndAlso AttributeCanStartAfter(tokens, statementStart) Then
                inAttribute = True
                attributeParenDepth = 0
                tokens.Add(New LexedToken(value, start, True))
                statementStart = False
                Continue While
            End If
            If inAttribute Then
                If value = "(" Then attributeParenDepth += 1
                If value = ")" Then attributeParenDepth -= 1
                tokens.Add(New LexedToken(value, start, True))
                If value = ">" AndAlso attributeParenDepth <= 0 Then
                    inAttribute = False
                    ' "<Attr> _" followed by the declaration, or "<A>, <B>": still a start.
                    statementStart = True
                End If
                Continue While
            End If
            tokens.Add(New LexedToken(value, start, False))
            statementStart = (value = ":")
        End While
        Return tokens
    End Function

    Private Shared ReadOnly m_NoDottedNameWords As String() = {"ME", "MYBASE", "MYCLASS", "STRING", "INTEGER", "OBJECT", _
        "BOOLEAN", "DATE", "DOUBLE", "SINGLE", "DECIMAL", "LONG", "SHORT", "BYTE", "CHAR", "SBYTE", "UINTEGER", "ULONG", _
        "USHORT", "NEW", "NOTHING", "TRUE", "FALSE"}

    ''' <summary>
    ''' The position after the ".name" parts that follow directly at i (".Console.WriteLine").
    ''' </summary>
    Private Shared Function ScanDottedName(ByVal s As String, ByVal i As Integer) As Integer
        Dim n As Integer = s.Length
        While i + 1 < n AndAlso s.Chars(i) = "."c AndAlso (Char.IsLetter(s.Chars(i + 1)) OrElse s.Chars(i + 1) = "_"c OrElse (s.Chars(i + 1) = "["c AndAlso s.IndexOf("]"c, i + 1) > i + 2))
            If s.Chars(i + 1) = "["c Then
                i = s.IndexOf("]"c, i + 1) + 1
            Else
                i += 1
                While i < n AndAlso IsIdentifierChar(s.Chars(i))
                    i += 1
                End While
            End If
        End While
        Return i
    End Function

    Private Shared Function IsIdentifierChar(ByVal c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c
    End Function

    ''' <summary>
    ''' True when the last token is a value, so a following "." is member access, not a number.
    ''' </summary>
    Private Shared Function PreviousIsOperand(ByVal tokens As List(Of LexedToken)) As Boolean
        If tokens.Count = 0 Then Return False
        Dim v As String = tokens(tokens.Count - 1).Value
        If v = ")" OrElse v = "]" Then Return True
        Return v.Length > 0 AndAlso IsIdentifierChar(v.Chars(v.Length - 1))
    End Function

    ''' <summary>
    ''' "&lt;" opens an attribute at the start of a statement, after "(" or "," of a declaration's
    ''' parameter list, and after As in a declaration (a return-type attribute).
    ''' </summary>
    Private Shared Function AttributeCanStartAfter(ByVal tokens As List(Of LexedToken), ByVal statementStart As Boolean) As Boolean
        If statementStart Then Return True
        If tokens.Count = 0 Then Return True
        Dim prev As String = tokens(tokens.Count - 1).Value.ToUpper
        If prev <> "(" AndAlso prev <> "," AndAlso prev <> "AS" Then Return False
        For Each lt As LexedToken In tokens
            Select Case lt.Value.ToUpper
                Case "SUB", "FUNCTION", "PROPERTY", "DELEGATE", "EVENT", "OPERATOR", "DECLARE", "SET"
                    Return True
            End Select
        Next
        Return False
    End Function

    ''' <summary>
    ''' The position after the closing quote of the string starting at i. A doubled quote inside
    ''' the string is an escaped quote.
    ''' </summary>
    Private Shared Function ScanString(ByVal s As String, ByVal i As Integer) As Integer
        i += 1
        While i < s.Length
            Dim c As Char = s.Chars(i)
            If c = """"c OrElse c = ChrW(&H201C) OrElse c = ChrW(&H201D) Then
                If i + 1 < s.Length AndAlso (s.Chars(i + 1) = """"c OrElse s.Chars(i + 1) = ChrW(&H201C) OrElse s.Chars(i + 1) = ChrW(&H201D)) Then
                    i += 2
                    Continue While
                End If
                Return i + 1
            End If
            i += 1
        End While
        Return i
    End Function

    ''' <summary>
    ''' True when a date literal such as #1/31/2020# or #12:00 AM# starts at i.
    ''' </summary>
    Friend Shared Function IsDateLiteralAt(ByVal s As String, ByVal i As Integer) As Boolean
        Dim j As Integer = s.IndexOf("#"c, i + 1)
        If j <= i + 1 Then Return False
        Dim inner As String = s.Substring(i + 1, j - i - 1)
        If Not Char.IsDigit(inner.Trim.FirstOrDefault()) Then Return False
        For Each c As Char In inner
            If Not (Char.IsDigit(c) OrElse "/-:., ".IndexOf(c) >= 0 OrElse "AaPpMm".IndexOf(c) >= 0) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' The position after the number starting at i: digits, a fraction, an exponent and a type
    ''' suffix (1.5E+3, 10L, 2.5D, 1#).
    ''' </summary>
    Private Shared Function ScanNumber(ByVal s As String, ByVal i As Integer) As Integer
        Dim n As Integer = s.Length
        While i < n AndAlso Char.IsDigit(s.Chars(i))
            i += 1
        End While
        If i + 1 < n AndAlso s.Chars(i) = "."c AndAlso Char.IsDigit(s.Chars(i + 1)) Then
            i += 1
            While i < n AndAlso Char.IsDigit(s.Chars(i))
                i += 1
            End While
        End If
        If i < n AndAlso (s.Chars(i) = "E"c OrElse s.Chars(i) = "e"c) Then
            Dim j As Integer = i + 1
            If j < n AndAlso (s.Chars(j) = "+"c OrElse s.Chars(j) = "-"c) Then j += 1
            If j < n AndAlso Char.IsDigit(s.Chars(j)) Then
                i = j
                While i < n AndAlso Char.IsDigit(s.Chars(i))
                    i += 1
                End While
            End If
        End If
        Return ScanTypeSuffix(s, i)
    End Function

    Private Shared Function ScanTypeSuffix(ByVal s As String, ByVal i As Integer) As Integer
        Dim n As Integer = s.Length
        If i < n AndAlso "%&@!#".IndexOf(s.Chars(i)) >= 0 AndAlso (i + 1 >= n OrElse Not IsIdentifierChar(s.Chars(i + 1))) Then Return i + 1
        ' S, I, L, D, F, R, C, US, UI, UL
        Dim j As Integer = i
        While j < n AndAlso j - i < 2 AndAlso Char.IsLetter(s.Chars(j))
            j += 1
        End While
        If j > i AndAlso (j >= n OrElse Not IsIdentifierChar(s.Chars(j))) Then
            Select Case s.Substring(i, j - i).ToUpper
                Case "S", "I", "L", "D", "F", "R", "C", "US", "UI", "UL"
                    Return j
            End Select
        End If
        Return i
    End Function

#End Region

End Class
