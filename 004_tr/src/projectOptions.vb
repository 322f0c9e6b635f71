''' <summary>
''' Reads a text file into lines, turns each line that starts with a decoded nine-character marker
''' into a ProjectEntry, and scans the same lines for a Visual Studio version. SetPath stores the
''' path and derives _directory, which ProjectEntry uses to turn relative project paths into full
''' ones, so the path must be set before Parse builds entries. GetProjectFiles then filters the
''' parsed entries by their path. Parse swallows every exception, so after a failure _lines and
''' _projects may be stale, missing or only partly filled.
''' </summary>
Public NotInheritable Class SolutionFile

    Private _filePath As String
    Public _lines As ArrayList
    Public _projects As ArrayList
    Public _directory As String

    ''' <summary>
    ''' Leaves every field unset; call SetPath and then Parse before GetProjectFiles or
    ''' DetectVisualStudioVersion, whose For Each loops need _projects and _lines.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal strProjectPath As String)
        ' Trim is called on the argument itself, so passing Nothing throws here before any
        ' parsing.
        SetPath(strProjectPath.Trim)
        Parse()
    End Sub

    Public Sub Parse()
        Try
            Dim err1 As String = String.Empty
            _lines = VisualStudioDetection.ReadLinesOrDefault(GetPath(), False, err1)
            ' _projects is replaced only after the read succeeds, so a failed read keeps the
            ' previous list.
            _projects = New ArrayList
            For Each it As String In _lines
                ' The line must be longer than nine characters, so a line that is only the marker
                ' is not taken as a project.
                If it.Length > 9 AndAlso Left(it, 9) = StringDecoder.Decode(-47599479) Then
                    _projects.Add(New ProjectEntry(Me, it))
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetPath() As String
        Return _filePath
    End Function

    Public Sub SetPath(ByVal Value As String)
        _filePath = Value
        ' Entries copy this directory into their _projectPath when built, so changing the path
        ' later does not update existing entries.
        _directory = IO.Path.GetDirectoryName(_filePath)
    End Sub

    Public Function GetProjectFiles() As ArrayList
        Dim as0 As New ArrayList
        For Each pEntry As ProjectEntry In _projects
            ' Each entry needs a _projectPath, which is set only when its line splits into at
            ' least six parts; IsSolutionFolderOrWebProject calls ToUpper on it.
            If pEntry.IsSolutionFolderOrWebProject Then
                as0.Add(pEntry._projectPath)
            End If
        Next
        Return as0
    End Function

    ''' <summary>
    ''' Runs two passes with different line patterns; a recognised value in the first pass wins even
    ''' if a second-pattern line comes earlier, and a matching line with an unknown value does not
    ''' stop the scan.
    ''' </summary>
    Public Function DetectVisualStudioVersion() As VisualStudioDetection.VisualStudioVersion
        For Each it As String In _lines
            If it.Trim Like StringDecoder.Decode(-47599463) Then
                ' Like tests the trimmed line, but Replace works on the untrimmed line and trims
                ' only afterwards.
                Dim strProcessor As String = Replace(it, StringDecoder.Decode(-47599391), String.Empty).Trim
                Select Case strProcessor
                    Case StringDecoder.Decode(-47603819)
                        Return VisualStudioDetection.VisualStudioVersion.VS2003
                    Case StringDecoder.Decode(-47603840)
                        Return VisualStudioDetection.VisualStudioVersion.VS2005
                    Case StringDecoder.Decode(-47603899)
                        Return VisualStudioDetection.VisualStudioVersion.VS2008
                    Case StringDecoder.Decode(-47604008)
                        Return VisualStudioDetection.VisualStudioVersion.VS2010
                    ' Two different decoded values both map to VS2012.
                    Case StringDecoder.Decode(-47611874), StringDecoder.Decode(-47603730)
                        Return VisualStudioDetection.VisualStudioVersion.VS2012
                    Case StringDecoder.Decode(-47603741)
                        Return VisualStudioDetection.VisualStudioVersion.VS2013
                End Select
            End If
        Next

        ' The second pass has no VS2013 case, so that version is reported only by the first
        ' pattern.
        For Each it As String In _lines

            If it.Trim Like StringDecoder.Decode(-47599410) Then
                Dim strProcessor As String = Replace(it, StringDecoder.Decode(-47599348), String.Empty).Trim
                Select Case strProcessor
                    Case StringDecoder.Decode(-47599245), StringDecoder.Decode(-47599292)
                        Return VisualStudioDetection.VisualStudioVersion.VS2003
                    Case StringDecoder.Decode(-47599271)
                        Return VisualStudioDetection.VisualStudioVersion.VS2005
                    Case StringDecoder.Decode(-47599278)
                        Return VisualStudioDetection.VisualStudioVersion.VS2008
                    Case StringDecoder.Decode(-47599194)
                        Return VisualStudioDetection.VisualStudioVersion.VS2010
                    Case StringDecoder.Decode(-47599174)
                        Return VisualStudioDetection.VisualStudioVersion.VS2012
                End Select
            End If
        Next
        Diagnostics2.WriteLine()
        Return VisualStudioDetection.VisualStudioVersion.Undetermined
    End Function

End Class


''' <summary>
''' One project line of the solution text, split into name, GUID, path and type GUID.
''' </summary>
Public NotInheritable Class ProjectEntry
    Public _projectName As String
    Public _projectGuid As String
    Public _projectPath As String
    Public _projectTypeGuid As String
    Public _solution As SolutionFile

    Public Sub New()

    End Sub

    Public Sub New(ByVal solution As SolutionFile, ByVal line As String)
        Me.New()
        _solution = solution
        ' Only odd-indexed parts are kept; for example, a line that splits into four parts (UBound
        ' 3) sets the name and GUID, while the path and type GUID stay Nothing.
        Dim properties() As String = Split(line, StringDecoder.Decode(-47611162))
        If UBound(properties) > 0 Then
            Me._projectName = properties(1)
        End If
        If UBound(properties) > 2 Then
            Me._projectGuid = properties(3)
        End If
        If UBound(properties) > 4 Then
            Dim ps As String = properties(5)
            If ps Like StringDecoder.Decode(-47599489) Then
                ' Mid(ps, 18) keeps text from the 18th character on, so the first 17 characters
                ' are swapped for the decoded prefix; then one decoded substring becomes the same
                ' separator used below to join directory and path.
                ps = StringDecoder.Decode(-47599546) & Mid(ps, 18)
                ps = Replace(ps, StringDecoder.Decode(-47611138), StringDecoder.Decode(-47611462))
            Else
                ' For a non-matching path the solution directory is prefixed; if _directory is
                ' Nothing, VB's & treats it as empty.
                ps = _solution._directory & StringDecoder.Decode(-47611462) & ps
            End If
            Me._projectPath = ps
        End If
        If UBound(properties) > 6 Then
            Me._projectTypeGuid = properties(7)
        End If
    End Sub

    Public Function IsSolutionFolderOrWebProject() As Boolean
        ' Upper-casing before Like makes both patterns compare against the upper-case form of the
        ' path.
        Dim strTemp As String = Me._projectPath.ToUpper.Trim
        If strTemp Like StringDecoder.Decode(-47599448) OrElse strTemp Like StringDecoder.Decode(-47599431) Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
