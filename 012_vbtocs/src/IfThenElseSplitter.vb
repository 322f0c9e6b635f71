''' <summary>
''' Turns a single-line If into a block If: "If c Then a : b Else d" becomes "If c Then", "a",
''' "b", "Else", "d" and "End If". A nested single-line If in a branch is expanded too.
''' </summary>
Public Class IfThenElseSplitter
    Inherits LineSplitter

    Public Sub New(ByVal vbFile As VBFile)
        MyBase.New(vbFile)
    End Sub

    Protected Overrides Function SplitLine(ByVal text As String) As List(Of LinePart)
        Return ExpandLine(text)
    End Function

    ''' <summary>
    ''' The lines of the expanded If, or Nothing when text is not a single-line If. The comment of
    ''' the line stays with the If.
    ''' </summary>
    Friend Shared Function ExpandLine(ByVal text As String) As List(Of LinePart)
        Dim codeEnd As Integer = LineSplitter.CodeEnd(text)
        If Not IsSingleLineIf(text, codeEnd) Then Return Nothing
        Dim parts As New List(Of LinePart)
        Dim ind As String = Indent(text)
        ExpandIf(text, ind.Length, codeEnd, ind, parts)
        Dim comment As String = text.Substring(codeEnd).Trim
        If comment <> "" Then parts(0).Text &= " " & comment
        Return parts
    End Function

    ''' <summary>
    ''' True when the code of text is "If ... Then" followed by statements.
    ''' </summary>
    Friend Shared Function IsSingleLineIf(ByVal text As String, ByVal codeEnd As Integer) As Boolean
        Dim s As Integer = Indent(text).Length
        If Not StartsWithIf(text, s, codeEnd) Then Return False
        Dim thenPos As Integer = FindThen(text, s, codeEnd)
        Return thenPos <> -1 AndAlso text.Substring(thenPos + 4, codeEnd - thenPos - 4).Trim <> ""
    End Function

    Private Shared Function StartsWithIf(ByVal text As String, ByVal s As Integer, ByVal e As Integer) As Boolean
        If s + 2 > e Then Return False
        If String.Compare(text.Substring(s, 2), "IF", StringComparison.OrdinalIgnoreCase) <> 0 Then Return False
        Return s + 2 = e OrElse Not (Char.IsLetterOrDigit(text.Chars(s + 2)) OrElse text.Chars(s + 2) = "_"c OrElse text.Chars(s + 2) = "("c)
    End Function

    ''' <summary>
    ''' The words of text(s, e) outside strings and parentheses, upper-cased, with their positions.
    ''' </summary>
    Private Shared Function TopLevelWords(ByVal text As String, ByVal s As Integer, ByVal e As Integer) As List(Of KeyValuePair(Of Integer, String))
        Dim words As New List(Of KeyValuePair(Of Integer, String))
        Dim inString As Boolean = False
        Dim depth As Integer = 0
        Dim i As Integer = s
        While i < e
            Dim c As Char = text.Chars(i)
            If IsQuote(c) Then
                inString = Not inString
                i += 1
            ElseIf inString Then
                i += 1
            ElseIf c = "("c OrElse c = "{"c Then
                depth += 1
                i += 1
            ElseIf c = ")"c OrElse c = "}"c Then
                depth -= 1
                i += 1
            ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                Dim start As Integer = i
                While i < e AndAlso (Char.IsLetterOrDigit(text.Chars(i)) OrElse text.Chars(i) = "_"c)
                    i += 1
                End While
                ' A member name after a period is no keyword.
                If depth = 0 AndAlso (start = 0 OrElse text.Chars(start - 1) <> "."c) Then
                    words.Add(New KeyValuePair(Of Integer, String)(start, text.Substring(start, i - start).ToUpper))
                End If
            Else
                i += 1
            End If
        End While
        Return words
    End Function

    Private Shared Function FindThen(ByVal text As String, ByVal s As Integer, ByVal e As Integer) As Integer
        For Each w As KeyValuePair(Of Integer, String) In TopLevelWords(text, s, e)
            If w.Value = "THEN" Then Return w.Key
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The position of the Else of the If whose branch starts at s, passing over the Else of each
    ''' nested single-line If; -1 when there is none.
    ''' </summary>
    Private Shared Function FindElse(ByVal text As String, ByVal s As Integer, ByVal e As Integer) As Integer
        Dim nested As Integer = 0
        Dim words As List(Of KeyValuePair(Of Integer, String)) = TopLevelWords(text, s, e)
        For k As Integer = 0 To words.Count - 1
            Dim w As KeyValuePair(Of Integer, String) = words(k)
            If w.Value = "IF" AndAlso StartsWithIf(text, w.Key, e) Then
                nested += 1
            ElseIf w.Value = "ELSE" Then
                If nested = 0 Then Return w.Key
                nested -= 1
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Adds the lines of the If in text(s, e) to parts.
    ''' </summary>
    Private Shared Sub ExpandIf(ByVal text As String, ByVal s As Integer, ByVal e As Integer, ByVal ind As String, ByVal parts As List(Of LinePart))
        Dim thenPos As Integer = FindThen(text, s, e)
        parts.Add(New LinePart(ind & text.Substring(s, thenPos + 4 - s).Trim, s - ind.Length))
        Dim elsePos As Integer = FindElse(text, thenPos + 4, e)
        If elsePos = -1 Then
            AddBranch(text, thenPos + 4, e, ind & "    ", parts)
        Else
            AddBranch(text, thenPos + 4, elsePos, ind & "    ", parts)
            parts.Add(New LinePart(ind & "Else", -1))
            AddBranch(text, elsePos + 4, e, ind & "    ", parts)
        End If
        parts.Add(New LinePart(ind & "End If", -1))
    End Sub

    ''' <summary>
    ''' One line per statement of the branch text(s, e); a nested If takes the rest of the branch.
    ''' </summary>
    Private Shared Sub AddBranch(ByVal text As String, ByVal s As Integer, ByVal e As Integer, ByVal ind As String, ByVal parts As List(Of LinePart))
        For Each p As LinePart In SplitStatements(text, s, e)
            If StartsWithIf(text, p.Offset, e) AndAlso FindThen(text, p.Offset, e) <> -1 AndAlso text.Substring(FindThen(text, p.Offset, e) + 4, e - FindThen(text, p.Offset, e) - 4).Trim <> "" Then
                ExpandIf(text, p.Offset, e, ind, parts)
                Return
            End If
            parts.Add(New LinePart(ind & p.Text, p.Offset - ind.Length))
        Next
    End Sub

End Class
