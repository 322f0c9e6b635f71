Public Class CommandLine
    Inherits Collections.Specialized.StringDictionary
    Sub New()
        Dim sCmdLine() As String = _
         System.Environment.GetCommandLineArgs()
        Dim sDelim As New String("/|-".ToCharArray)
        Dim sSplit() As String
        Dim i As Int32

        'Step through the 
        'Command Line Args and 
        For i = 1 To sCmdLine.Length - 1
            sSplit = sCmdLine(i).Trim.TrimStart(sDelim.ToCharArray).Split( _
             New Char() {":"c}, _
                2, _
             StringSplitOptions.RemoveEmptyEntries)

            'If /FOO:BAR format, then
            'key="foo" and value="bar"
            If sSplit.Length = 2 Then
                Me(sSplit(0)) = sSplit(1)

                'Else key="foo" and value=""
            ElseIf sSplit.Length = 1 Then
                Me(sSplit(0)) = ""
            End If

        Next i
    End Sub 'New

End Class
