''' <summary>
''' Keeps a table of named code samples keyed by integer id, each holding two text variants, plus a
''' map from control names to sample ids, and persists both to one delimited file under the
''' application startup path. Load splits the file into rows and columns: two-column rows become
''' control mappings, four-column rows become samples, and any other row is reported in a message
''' box. Save writes each control mapping and then each sample, ending every record with the row
''' delimiter. GetValue resolves a control name through Controls to an id, then returns the chosen
''' text of that sample, with id 0 meaning none is assigned.
''' </summary>
<Serializable>
Public NotInheritable Class CodeSamples

    ''' <summary>
    ''' Maps a control name to a sample id in all; an id of 0 makes GetValue return an empty string.
    ''' </summary>
    Public Controls As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Dictionary.Add throws on a repeated id while loading, which ends Load early with the samples
    ''' read so far.
    ''' </summary>
    Public all As New Dictionary(Of Integer, CodeSample)

    Public NotInheritable Class CodeSample
        Public Name As String
        Public Text As String
        Public AltText As String

        Public Sub New(ByVal sampleName As String)
            Name = sampleName
        End Sub
        Public Sub New(ByVal sampleName As String, ByVal vbsrc As String, ByVal cssrc As String)
            Name = sampleName : Text = vbsrc : AltText = cssrc
        End Sub

    End Class

    Private Shared ROW_DELIMITER As Char = Chr(234)
    Private Shared COL_DELIMITER As Char = Chr(235)

    Public Shared Function Load() As CodeSamples
        Dim cs As New CodeSamples
        Try
            Dim sr As New System.IO.StreamReader(GetFilePath())
            Dim str = sr.ReadToEnd() : sr.Close()
            For Each x In Split(str, ROW_DELIMITER)
                ' Skips blank rows, such as the empty piece after the final row delimiter that
                ' Save writes.
                If x.Trim.Length = 0 Then
                    Continue For
                End If
                Dim y = Split(x, COL_DELIMITER)
                If y.Length = 2 Then ' control
                    cs.Controls.Add(y(0), CInt(y(1)))
                ElseIf y.Length = 4 Then
                    cs.all.Add(CInt(y(0)), New CodeSample(y(1), y(2), y(3)))
                Else
                    ' A malformed row is reported but loading continues with the next row.
                    MsgBox(StringResources.ahu(729953764) & x)
                End If
            Next
            Return cs
        Catch ex As Exception
            ' A missing file, a non-numeric id or a duplicate key all end here, and the partly
            ' filled set is still returned.
            HandleException(ex)
            Return cs
        End Try
    End Function

    ' and for writing them to disk
    Public Sub Save()
        Try
            Dim sw As New System.IO.StreamWriter(GetFilePath())
            For Each key In Controls.Keys
                sw.Write(StringResources.ahu(729953747), key, COL_DELIMITER, Controls(key), ROW_DELIMITER) ' write to file
            Next
            For Each key In all.Keys
                sw.Write(StringResources.ahu(729953568), key, COL_DELIMITER, all(key).Name, COL_DELIMITER, _
                         all(key).Text, COL_DELIMITER, all(key).AltText, ROW_DELIMITER)
            Next
            sw.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Shared Function GetFilePath() As String
        Return ModCommon.ApplicationStartupPath() & StringResources.ahu(729953537)
    End Function
    Public Function MaxId() As Integer
        Dim max = 0
        For Each id In all.Keys
            ' Starts from 0, so an empty table or only negative ids gives 0; keys 3, 7, 5 give 7.
            If id > max Then max = id
        Next
        Return max
    End Function

    Public Function FindIdByName(ByVal name As String) As Integer
        For Each id In all.Keys
            If all(id).Name = name Then
                Return id
            End If
        Next
        ' 0 means not found, the same value GetValue treats as unassigned; with duplicate names
        ' the first id in enumeration order wins.
        Return 0
    End Function

    Public Enum TextSlot
        Text
        AltText
    End Enum

    Public Function GetValue(ByVal controlName As String, ByVal slot As TextSlot) As String
        If Not Controls.ContainsKey(controlName) Then Return String.Empty
        Dim id = Controls(controlName)
        If id = 0 Then Return String.Empty
        Select Case slot
            Case CodeSamples.TextSlot.AltText
                ' An id present in Controls but absent from all throws KeyNotFoundException here,
                ' and the same applies to the Text branch.
                Return all(id).AltText
            Case CodeSamples.TextSlot.Text
                Return all(id).Text
            Case Else
                Return String.Empty
        End Select
    End Function

End Class
