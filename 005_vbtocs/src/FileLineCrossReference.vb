''' <summary>
''' Loads the comma-separated VB-to-C# line pairs for one file id into two dictionaries, one keyed
''' each way, so a line in either language can be looked up to find its counterparts; the
''' constructor reads the file at once.
''' </summary>
Public Class FileLineCrossReference
    ''' <summary>
    ''' Maps a VB line number to the C# line numbers paired with it; CSLines holds the reverse
    ''' mapping.
    ''' </summary>
    Public VBLines As New Dictionary(Of Integer, List(Of Integer))
    Public CSLines As New Dictionary(Of Integer, List(Of Integer))

    Sub New(ByVal fileId%)
        ReadCrossReferenceFile(fileId)
    End Sub

    Private Sub ReadCrossReferenceFile(ByVal fileId%)
        Try
            Dim src$ = LineCrossReferenceFileName(fileId)
            ' A missing file is not an error: both maps stay empty and every lookup returns an
            ' empty list.
            If Not IO.File.Exists(src) Then Return
            With New IO.StreamReader(src)
                Dim s$ = .ReadToEnd
                .Close()
                Dim lines() = Split(s, vbCrLf)
                For Each line In lines
                    Dim parts = Split(line, ",")
                    ' A line such as "12,15" splits into two parts and is stored as VB 12 to C#
                    ' 15; blank or malformed lines are skipped.
                    If parts.Length = 2 Then
                        ' Non-numeric text makes CInt throw, which ends reading; pairs added
                        ' before that stay in the maps.
                        Dim v% = CInt(parts(0))
                        Dim c% = CInt(parts(1))
                        ' Each pair fills both maps, so lookups work either way; repeated pairs
                        ' add duplicate entries.
                        If Not VBLines.ContainsKey(v) Then
                            VBLines.Add(v, New List(Of Integer))
                        End If
                        VBLines(v).Add(c)
                        If Not CSLines.ContainsKey(c) Then
                            CSLines.Add(c, New List(Of Integer))
                        End If
                        CSLines(c).Add(v)
                    End If
                Next
            End With
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Function MatchingVBLines(ByVal csharpLineNbr%) As List(Of Integer)
        ' The stored list itself is returned, so caller changes alter the map.
        If Not CSLines.ContainsKey(csharpLineNbr) Then Return New List(Of Integer)
        Return CSLines(csharpLineNbr)
    End Function

    Public Function MatchingCSharpLines(ByVal vbLineNbr%) As List(Of Integer)
        ' An unknown line gets a new empty list, which is not stored in the map.
        If Not VBLines.ContainsKey(vbLineNbr) Then Return New List(Of Integer)
        Return VBLines(vbLineNbr)
    End Function
End Class
