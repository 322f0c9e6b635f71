''' <summary>
''' The VB files a .vbproj compiles: SourceVbClass holds each file's name as the project writes it
''' (relative to the project's folder) with its full path.
''' </summary>
Public Class ProjectFileReader
    Private m_FileName As String
    Public SourceVbClass As New Dictionary(Of String, String)

    Public Sub New(ByVal fileName As String)
        m_FileName = fileName
    End Sub

    Public Sub PopulateStructure()
        SourceVbClass.Clear()
        Dim doc As New XmlDocument
        doc.Load(m_FileName)
        For Each node As XmlElement In doc.GetElementsByTagName("Compile")
            Dim include As String = node.GetAttribute("Include")
            If include.EndsWith(".vb", StringComparison.OrdinalIgnoreCase) AndAlso Not SourceVbClass.ContainsKey(include) Then
                SourceVbClass.Add(include, Path.Combine(Path.GetDirectoryName(m_FileName), include))
            End If
        Next
    End Sub
End Class
