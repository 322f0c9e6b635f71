' Builds a two-way index of integer pairs read from the data file that
' VisualStudioVersions.GetDataFilePath names for the given index. Each line "a,b" files b under a
' in ForwardMap and a under b in ReverseMap, and GetTargets and GetSources read those maps.
Imports System.IO

Public Class IntPairIndex

    Public ForwardMap As Dictionary(Of Integer, List(Of Integer))
    Public ReverseMap As Dictionary(Of Integer, List(Of Integer))
    Sub New(ByVal fileIndex As Integer)
        MyBase.New()
        ' The maps are created before loading, so lookups still work and return empty lists when
        ' the file is missing or unreadable.
        ForwardMap = New Dictionary(Of Integer, List(Of Integer))
        ReverseMap = New Dictionary(Of Integer, List(Of Integer))
        LoadPairs(fileIndex)
    End Sub

    Private Sub LoadPairs(ByVal fileIndex As Integer)

        Dim dataPath As String
        Dim content As String
        Dim lines As String()
        Dim parts() As String
        Dim reader As StreamReader
        Try
            dataPath = VisualStudioVersions.GetDataFilePath(fileIndex)
            If Not IO.File.Exists(dataPath) Then Return
            reader = New StreamReader(dataPath)
            content = reader.ReadToEnd
            reader.Close()
            ' Lines are split on CR LF, and any line without exactly two comma fields, such as a
            ' trailing blank line, is skipped.
            lines = Split(content, vbCrLf)
            For Each line As String In lines
                parts = Split(line, ",")
                If parts.Length = 2 Then
                    ' A non-integer field throws here; the catch logs the error and loading stops,
                    ' keeping the pairs already added.
                    Dim source As Integer = CType(parts(0), Integer)
                    Dim target As Integer = CType(parts(1), Integer)
                    If Not ForwardMap.ContainsKey(source) Then
                        ForwardMap.Add(source, New List(Of Integer))
                    End If
                    ' Duplicates are kept: two "3,5" lines give ForwardMap(3) = {5, 5}.
                    ForwardMap(source).Add(target)
                    If Not ReverseMap.ContainsKey(target) Then
                        ReverseMap.Add(target, New List(Of Integer))
                    End If
                    ReverseMap(target).Add(source)
                End If
            Next
        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try

    End Sub

    Public Function GetSources(ByVal key As Integer) As List(Of Integer)

        If Not ReverseMap.ContainsKey(key) Then Return New List(Of Integer)
        ' This returns the stored list itself, so a caller that modifies it changes the index.
        Return ReverseMap(key)

    End Function

    Public Function GetTargets(ByVal key As Integer) As List(Of Integer)

        If Not ForwardMap.ContainsKey(key) Then Return New List(Of Integer)
        Return ForwardMap(key)

    End Function
End Class
