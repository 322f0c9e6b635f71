' Parses text like "go:a,b:c" into an upper-cased Keyword ("GO") and a flat Options list ("a",
' "b", "c").
Partial Public Class Command
    Public Options As New List(Of String)
    Public Keyword As String
    Public Sub New(ByVal cmdString As String)
        ' Blank input leaves Keyword Nothing and Options empty.
        If cmdString.Trim = "" Then Return
        Dim s() = Split(cmdString, ":")
        Keyword = s(0).ToUpper
        For i% = 1 To s.Length - 1
            ' Options keep their original case and spacing.
            For Each e In Split(s(i), ",")
                Options.Add(e)
            Next
        Next
    End Sub
End Class
