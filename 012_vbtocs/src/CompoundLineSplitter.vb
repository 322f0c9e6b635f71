''' <summary>
''' Puts each statement of a line with colon-separated statements ("a = 1 : b = 2") on a line of
''' its own. A single-line If is left for the IfThenElseSplitter unless SplitIfThen is set, in
''' which case it is expanded here.
''' </summary>
Public Class CompoundLineSplitter
    Inherits LineSplitter

    Public SplitIfThen As Boolean = True

    Public Sub New(ByVal vbFile As VBFile)
        MyBase.New(vbFile)
    End Sub

    Protected Overrides Function SplitLine(ByVal text As String) As List(Of LinePart)
        Dim codeEnd As Integer = LineSplitter.CodeEnd(text)
        If IfThenElseSplitter.IsSingleLineIf(text, codeEnd) Then
            If Not SplitIfThen Then Return Nothing
            Return IfThenElseSplitter.ExpandLine(text)
        End If
        If text.TrimStart.StartsWith("#") Then Return Nothing
        Dim statements As List(Of LinePart) = SplitStatements(text, 0, codeEnd)
        If statements.Count <= 1 Then Return Nothing
        Dim ind As String = Indent(text)
        Dim parts As New List(Of LinePart)
        For Each p As LinePart In statements
            parts.Add(New LinePart(ind & p.Text, p.Offset - ind.Length))
        Next
        Dim comment As String = text.Substring(codeEnd).Trim
        If comment <> "" Then parts(parts.Count - 1).Text &= " " & comment
        Return parts
    End Function

End Class
