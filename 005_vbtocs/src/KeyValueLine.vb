''' <summary>
''' Parses a "#"-separated line into an upper-cased keyword plus the comma-separated items of every
''' later segment, so "set#a,b#c" gives "SET" and {a, b, c}.
''' </summary>
Public Class KeyValueLine

    Public Keyword As String
    Public Arguments As List(Of String)

    Sub New(ByVal line As String)
        MyBase.New()
        Arguments = New List(Of String)
        If line.Trim = String.Empty Then Return
        Dim parts() As String = Split(line, "#")
        Keyword = parts(0).ToUpper
        For index As Integer = 1 To parts.Length - 1
            For Each item As String In Split(parts(index), ",")
                Arguments.Add(item)
            Next
        Next
    End Sub

End Class
