''' <summary>
''' Parses one reference line into Name, Guid, Path and Version by reading the pieces at odd indexes
''' 1, 3, 5 and 7 after splitting. Path is either rewritten from its raw piece or prefixed with the
''' owning project's ProjectFolder. IsComponentLibrary then classifies the reference by its trimmed,
''' upper-cased Path.
''' </summary>
Public NotInheritable Class ProjectReference
    Public Name As String
    Public Guid As String
    Public Path As String
    Public Version As String
    Public _project As ProjectFile

    Public Sub New()

    End Sub

    Public Sub New(ByVal project As ProjectFile, ByVal referenceLine As String)
        Me.New()
        _project = project
        Dim parts() As String = Split(referenceLine, "")
        ' Each field is set only when the split produced enough pieces; otherwise it stays
        ' Nothing.
        If UBound(parts) > 0 Then
            Name = parts(1)
        End If
        If UBound(parts) > 2 Then
            Guid = parts(3)
        End If
        If UBound(parts) > 4 Then
            Dim refPath As String = parts(5)
            If refPath Like "" Then
                refPath = "" & Mid(refPath, 18)
                refPath = Replace(refPath, "", "")
            Else
                ' The project passed to the constructor must not be Nothing when this branch runs.
                refPath = _project.ProjectFolder & "" & refPath
            End If
            Path = refPath
        End If
        If UBound(parts) > 6 Then
            Version = parts(7)
        End If
    End Sub

    Public Function IsComponentLibrary() As Boolean
        ' Path is Nothing after the parameterless constructor or a line with too few pieces, and
        ' then this line throws NullReferenceException.
        Dim upperPath As String = Path.ToUpper.Trim
        If upperPath Like "" OrElse upperPath Like "" Then
            Return True
        End If
        Return False
    End Function
End Class
