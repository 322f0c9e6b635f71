''' <summary>
''' Base of the passes that rewrite a file's text lines before they are parsed. The first pass
''' joins the lines continued with " _" (or continued implicitly after a comma, an open
''' parenthesis or an operator); every pass then lets SplitLine turn a line into several. The file
''' keeps, for each resulting line, the number of the last VB line it came from
''' (VBFile.OriginalLineNbr) and the columns at which continued lines were joined
''' (VBFile.SaveLineContinuation).
''' </summary>
Public MustInherit Class LineSplitter
    Inherits VBConverterObject

    Protected m_File As VBFile

    ''' <summary>
    ''' A piece of a line: its text and where that text starts in the line it came from (-1 for
    ''' text the pass made up, such as an added End If).
    ''' </summary>
    Public Class LinePart
        Public Text As String
        Public Offset As Integer
        Public Sub New(ByVal text As String, ByVal offset As Integer)
            Me.Text = text
            Me.Offset = offset
        End Sub
    End Class

    Protected Sub New(ByVal vbFile As VBFile)
        MyBase.New()
        m_File = vbFile
    End Sub

    ''' <summary>
    ''' The pieces the line becomes; a single piece leaves it as it is.
    ''' </summary>
    Protected MustOverride Function SplitLine(ByVal text As String) As List(Of LinePart)

    Public Sub SplitLines()
        Try
            If m_File Is Nothing OrElse m_File.Lines Is Nothing Then Return
            Dim texts As New List(Of String)
            Dim origs As New List(Of Integer)
            Dim conts As New List(Of ArrayList)
            If m_File.OriginalLineNbr.Count = 0 Then
                JoinContinuedLines(m_File.Lines, texts, origs, conts)
            Else
                For i As Integer = 0 To m_File.Lines.Count - 1
                    texts.Add(CStr(m_File.Lines(i)))
                    If m_File.OriginalLineNbr.Contains(i + 1) Then
                        origs.Add(CInt(m_File.OriginalLineNbr(i + 1)))
                    Else
                        origs.Add(i + 1)
                    End If
                    conts.Add(New ArrayList(m_File.LineContinuationsFor(i + 1)))
                Next
            End If

            Dim newTexts As New ArrayList
            Dim newOrigs As New List(Of Integer)
            Dim newConts As New List(Of ArrayList)
            For i As Integer = 0 To texts.Count - 1
                Dim parts As List(Of LinePart) = Nothing
                Try
                    parts = SplitLine(texts(i))
                Catch ex As Exception
                    HandleException(ex)
                End Try
                If parts Is Nothing OrElse parts.Count = 0 Then
                    parts = New List(Of LinePart)
                    parts.Add(New LinePart(texts(i), 0))
                End If
                For Each p As LinePart In parts
                    newTexts.Add(p.Text)
                    newOrigs.Add(origs(i))
                    Dim cols As New ArrayList
                    If p.Offset >= 0 Then
                        For Each c As Integer In conts(i)
                            If c > p.Offset AndAlso c < p.Offset + p.Text.Length Then cols.Add(c - p.Offset)
                        Next
                    End If
                    newConts.Add(cols)
                Next
            Next

            m_File.Lines = newTexts
            m_File.OriginalLineNbr = New Hashtable
            m_File.LineContinuations.Clear()
            For j As Integer = 0 To newTexts.Count - 1
                m_File.OriginalLineNbr.Add(j + 1, newOrigs(j))
                For Each c As Integer In newConts(j)
                    m_File.SaveLineContinuation(j + 1, c)
                Next
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#Region "Joining continued lines"

    ''' <summary>
    ''' Joins each continued line with the lines that continue it. The joined text keeps one
    ''' space where a line broke; the column of each continuing line's text is recorded.
    ''' </summary>
    Private Shared Sub JoinContinuedLines(ByVal lines As ArrayList, ByVal texts As List(Of String), ByVal origs As List(Of Integer), ByVal conts As List(Of ArrayList))
        Dim i As Integer = 0
        While i < lines.Count
            Dim text As String = CStr(lines(i))
            If text Is Nothing Then text = ""
            Dim cols As New ArrayList
            Dim lineNbr As Integer = i + 1
            While i + 1 < lines.Count
                Dim nextText As String = CStr(lines(i + 1))
                If nextText Is Nothing Then nextText = ""
                Dim code As String = text.Substring(0, CodeEnd(text)).TrimEnd()
                Dim joined As String
                If IsExplicitlyContinued(code) Then
                    joined = code.Substring(0, code.Length - 1).TrimEnd()
                ElseIf IsImplicitlyContinued(code, nextText) Then
                    joined = code
                Else
                    Exit While
                End If
                ' A comment before the break cannot stay in the middle of the joined line.
                If joined.Length > 0 Then joined &= " "
                cols.Add(joined.Length)
                text = joined & nextText.TrimStart()
                i += 1
                lineNbr = i + 1
            End While
            texts.Add(text)
            origs.Add(lineNbr)
            conts.Add(cols)
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' " _" at the end of the code.
    ''' </summary>
    Private Shared Function IsExplicitlyContinued(ByVal code As String) As Boolean
        If Not code.EndsWith("_") Then Return False
        If code.Length = 1 Then Return True
        Return Char.IsWhiteSpace(code.Chars(code.Length - 2))
    End Function

    Private Shared ReadOnly m_ContinuingEnds As String() = {",", "(", "{", "&", "+", "-", "*", "/", "\", "^", "=", ":=", ".", "AndAlso", "OrElse", "And", "Or", "Xor", "Mod", "Is", "IsNot", "Like", "Not"}

    ''' <summary>
    ''' The implicit line continuations: after a comma, an open parenthesis or brace, a binary
    ''' operator (Mod, And, Or, Xor, Is, IsNot, Like, Not, AndAlso, OrElse), a member's period,
    ''' and before a closing parenthesis or brace.
    ''' </summary>
    Private Shared Function IsImplicitlyContinued(ByVal code As String, ByVal nextText As String) As Boolean
        Dim t As String = code.Trim
        If t = "" OrElse t.StartsWith("#") OrElse t.StartsWith("'") Then Return False
        Dim n As String = nextText.Trim
        If n = "" Then Return False
        If n.StartsWith(")") OrElse n.StartsWith("}") Then Return True
        For Each e As String In m_ContinuingEnds
            If Char.IsLetter(e.Chars(0)) Then
                If t.EndsWith(" " & e, StringComparison.OrdinalIgnoreCase) Then Return True
            ElseIf t.EndsWith(e) Then
                ' "x -= 1" and "x += 1" end in a digit, so an operator at the end is always open.
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region "Scanning"

    ''' <summary>
    ''' The index at which the comment of the line starts (the line's length when it has none):
    ''' an apostrophe outside a string literal.
    ''' </summary>
    Protected Shared Function CodeEnd(ByVal text As String) As Integer
        Dim inString As Boolean = False
        For i As Integer = 0 To text.Length - 1
            Dim c As Char = text.Chars(i)
            If IsQuote(c) Then
                inString = Not inString
            ElseIf Not inString AndAlso (c = "'"c OrElse c = ChrW(&H2018) OrElse c = ChrW(&H2019)) Then
                Return i
            ElseIf Not inString AndAlso (c = "R"c OrElse c = "r"c) AndAlso IsRemAt(text, i) Then
                Return i
            End If
        Next
        Return text.Length
    End Function

    Private Shared Function IsRemAt(ByVal text As String, ByVal i As Integer) As Boolean
        If i + 3 > text.Length Then Return False
        If String.Compare(text.Substring(i, 3), "REM", StringComparison.OrdinalIgnoreCase) <> 0 Then Return False
        If i > 0 AndAlso Not (Char.IsWhiteSpace(text.Chars(i - 1)) OrElse text.Chars(i - 1) = ":"c) Then Return False
        If i + 3 < text.Length AndAlso Not Char.IsWhiteSpace(text.Chars(i + 3)) Then Return False
        ' REM starts a comment only where a statement starts.
        Dim before As String = text.Substring(0, i).TrimEnd()
        Return before = "" OrElse before.EndsWith(":")
    End Function

    Protected Shared Function IsQuote(ByVal c As Char) As Boolean
        Return c = """"c OrElse c = ChrW(&H201C) OrElse c = ChrW(&H201D)
    End Function

    ''' <summary>
    ''' The positions of the colons that separate statements in text(startIndex, endIndex): outside
    ''' strings, parentheses, braces and a leading attribute block, and not the colon of ":=".
    ''' </summary>
    Protected Shared Function StatementSeparators(ByVal text As String, ByVal startIndex As Integer, ByVal endIndex As Integer) As List(Of Integer)
        Dim result As New List(Of Integer)
        Dim inString As Boolean = False
        Dim depth As Integer = 0
        Dim angle As Integer = 0
        Dim i As Integer = startIndex
        ' An attribute block at the start ("<Assembly: X>") holds colons of its own.
        Dim first As Integer = startIndex
        While first < endIndex AndAlso Char.IsWhiteSpace(text.Chars(first))
            first += 1
        End While
        If first < endIndex AndAlso text.Chars(first) = "<"c Then angle = 1 : i = first + 1
        While i < endIndex
            Dim c As Char = text.Chars(i)
            If IsQuote(c) Then
                inString = Not inString
            ElseIf Not inString Then
                Select Case c
                    Case "("c, "{"c : depth += 1
                    Case ")"c, "}"c : depth -= 1
                    Case "<"c : If angle > 0 Then angle += 1
                    Case ">"c : If angle > 0 Then angle -= 1
                    Case "#"c
                        ' A date literal such as #1/2/2003 4:05 PM# holds colons of its own.
                        If PhysicalLine.IsDateLiteralAt(text, i) Then i = text.IndexOf("#"c, i + 1)
                    Case ":"c
                        If depth <= 0 AndAlso angle = 0 AndAlso Not (i + 1 < text.Length AndAlso text.Chars(i + 1) = "="c) Then result.Add(i)
                End Select
            End If
            i += 1
        End While
        Return result
    End Function

    ''' <summary>
    ''' Splits text(startIndex, endIndex) at its statement separators into trimmed, non-empty
    ''' parts with their offsets in text.
    ''' </summary>
    Protected Shared Function SplitStatements(ByVal text As String, ByVal startIndex As Integer, ByVal endIndex As Integer) As List(Of LinePart)
        Dim parts As New List(Of LinePart)
        Dim start As Integer = startIndex
        Dim seps As List(Of Integer) = StatementSeparators(text, startIndex, endIndex)
        seps.Add(endIndex)
        For Each s As Integer In seps
            Dim piece As String = text.Substring(start, s - start)
            Dim lead As Integer = piece.Length - piece.TrimStart().Length
            If piece.Trim <> "" Then parts.Add(New LinePart(piece.Trim, start + lead))
            start = s + 1
        Next
        Return parts
    End Function

    ''' <summary>
    ''' The white space at the start of text.
    ''' </summary>
    Protected Shared Function Indent(ByVal text As String) As String
        Return text.Substring(0, text.Length - text.TrimStart().Length)
    End Function

#End Region

End Class
