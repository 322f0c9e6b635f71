Public Module ModCSharpParsing

    ''' <summary>
    ''' Length of the (possibly dotted) C# identifier that ends the text, counted from its last
    ''' character backwards. "x = Foo.Bar" gives 7 ("Foo.Bar"); text ending in a space or an
    ''' operator gives 0.
    ''' </summary>
    Public Function IdentifierLengthBackwords(ByVal s As String) As Integer
        If s Is Nothing Then Return 0
        Dim n As Integer = 0
        For i As Integer = s.Length - 1 To 0 Step -1
            Dim c As Char = s.Chars(i)
            If Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "."c Then
                n += 1
            Else
                Exit For
            End If
        Next
        Return n
    End Function

End Module
