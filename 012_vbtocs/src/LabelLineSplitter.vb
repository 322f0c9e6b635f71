''' <summary>
''' Puts a label that starts a line on a line of its own: "10: x = 1" becomes "10:" and "x = 1".
''' </summary>
Public Class LabelLineSplitter
    Inherits LineSplitter

    Public Sub New(ByVal vbFile As VBFile)
        MyBase.New(vbFile)
    End Sub

    ''' <summary>
    ''' Words that may stand before a statement-separating colon ("Else: x = 1") and so are never
    ''' labels; they are compared in upper case.
    ''' </summary>
    Private Shared ReadOnly m_NotLabels As String() = {"ELSE", "END", "STOP", "RETURN", "RESUME", "LOOP", "NEXT", "WEND", "TRY", _
        "FINALLY", "DO", "CALL", "EXIT", "CONTINUE", "REM", "CASE", "DEFAULT"}

    ''' <summary>
    ''' Nothing leaves the line whole; otherwise the first part holds the label and the second the
    ''' statement after it.
    ''' </summary>
    Protected Overrides Function SplitLine(ByVal text As String) As List(Of LinePart)
        Dim ind As String = Indent(text)
        Dim i As Integer = ind.Length
        Dim n As Integer = text.Length
        If i >= n Then Return Nothing
        Dim start As Integer = i
        ' A label is a run of digits or an identifier; any other first character means no label.
        If Char.IsDigit(text.Chars(i)) Then
            While i < n AndAlso Char.IsDigit(text.Chars(i))
                i += 1
            End While
        ElseIf Char.IsLetter(text.Chars(i)) OrElse text.Chars(i) = "_"c Then
            While i < n AndAlso (Char.IsLetterOrDigit(text.Chars(i)) OrElse text.Chars(i) = "_"c)
                i += 1
            End While
        Else
            Return Nothing
        End If
        Dim label As String = text.Substring(start, i - start)
        If Array.IndexOf(m_NotLabels, label.ToUpper) >= 0 Then Return Nothing
        Dim j As Integer = i
        While j < n AndAlso (text.Chars(j) = " "c OrElse text.Chars(j) = ControlChars.Tab)
            j += 1
        End While
        If j >= n OrElse text.Chars(j) <> ":"c Then Return Nothing
        ' ":=" is a named argument, not a label.
        If j + 1 < n AndAlso text.Chars(j + 1) = "="c Then Return Nothing
        Dim rest As String = text.Substring(j + 1)
        ' A label followed only by blanks or a comment already stands alone.
        If rest.Trim = "" OrElse rest.TrimStart.StartsWith("'") Then Return Nothing
        Dim parts As New List(Of LinePart)
        parts.Add(New LinePart(ind & label & ":", 0))
        Dim lead As Integer = rest.Length - rest.TrimStart().Length
        ' The offset is the statement's column less the indent the part re-adds: for "  10:   x =
        ' 1", j is 4 and lead is 3, so 4 + 1 + 3 - 2 = 6.
        parts.Add(New LinePart(ind & rest.Trim, j + 1 + lead - ind.Length))
        Return parts
    End Function

End Class
