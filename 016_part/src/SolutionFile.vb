''' <summary>
''' Loads the lines of a solution file and turns every line that starts with a fixed nine-character
''' prefix into a SolutionProject. It then answers two queries over that data: which project paths
''' pass IsSupportedProject, and which o.ae value the header lines indicate. The path constructor
''' sets the path and loads at once. After the parameterless constructor, SetFilePath and
''' LoadProjects must run before either query, because both iterate Lines or Projects, which are
''' Nothing until loaded.
''' </summary>
Public NotInheritable Class SolutionFile
    Private filePath As String
    Public Lines As ArrayList
    Public Projects As ArrayList
    Public DirectoryPath As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Trim runs first, so a Nothing argument throws here, and surrounding spaces never reach
    ''' DirectoryPath.
    ''' </summary>
    Public Sub New(fileName As String)
        SetFilePath(fileName.Trim())
        LoadProjects()
    End Sub

    Public Sub LoadProjects()
        Dim line As String
        ' Any failure while reading or parsing is passed on to the caller. Lines and Projects then keep whatever
        ' they held before the error, which may be Nothing.
        Try
            Dim errorMessage As String = String.Empty
            Lines = o.ig(GetFilePath(), False, errorMessage)
            ' A fresh list on each call keeps a reload from appending duplicates of projects
            ' already found.
            Projects = New ArrayList()
            For Each line In Lines
                ' The length test demands more than nine characters, so a line that is exactly the
                ' prefix is not a project. No trimming is done, so an indented line is skipped
                ' too.
                If line.Length > 9 AndAlso Left(line, 9) = aj.le(920636153) Then
                    Projects.Add(New SolutionProject(Me, line))
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function GetFilePath() As String
        Return filePath
    End Function

    Public Sub SetFilePath(fileName As String)
        filePath = fileName
        ' DirectoryPath is recomputed on every path change because SolutionProject joins relative
        ' project files onto it. For a root path, GetDirectoryName gives Nothing.
        DirectoryPath = IO.Path.GetDirectoryName(filePath)
    End Sub

    Public Function GetBuildableProjectPaths() As ArrayList
        Dim result As New ArrayList()
        Dim project As SolutionProject
        For Each project In Projects
            If project.IsSupportedProject() Then
                result.Add(project.ProjectPath)
            End If
        Next
        Return result
    End Function

    Public Function DetectVisualStudioVersion() As o.ae
        Dim line As String, version As String
        Dim toolLine As String, toolVersion As String
        ' In the first pass, the first line that fits the header pattern and carries a listed
        ' version decides the result. A matching line with an unlisted version is skipped and the
        ' scan goes on.
        For Each line In Lines
            If line.Trim() Like aj.le(920636105) Then
                ' Replace removes every occurrence of the marker text, not only a leading one,
                ' before trimming.
                version = Replace(line, aj.le(920635937), String.Empty).Trim()
                Select Case version
                    Case aj.le(920642591)
                        Return o.ae.VS2003
                    Case aj.le(920642570)
                        Return o.ae.VS2005
                    Case aj.le(920642767)
                        Return o.ae.VS2008
                    Case aj.le(920642898)
                        Return o.ae.VS2010
                    Case aj.le(920648596), aj.le(920642660)
                        Return o.ae.VS2012
                    Case aj.le(920642665)
                        Return o.ae.VS2013
                End Select
            End If
        Next
        ' Reached only when the first pass found nothing. This list has no case for VS2013, so
        ' that value can come only from the first pass.
        For Each toolLine In Lines
            If toolLine.Trim() Like aj.le(920635962) Then
                toolVersion = Replace(toolLine, aj.le(920636028), String.Empty).Trim()
                Select Case toolVersion
                    Case aj.le(920635839), aj.le(920635780)
                        Return o.ae.VS2003
                    Case aj.le(920635785)
                        Return o.ae.VS2005
                    Case aj.le(920635806)
                        Return o.ae.VS2008
                    Case aj.le(920635874)
                        Return o.ae.VS2010
                    Case aj.le(920635894)
                        Return o.ae.VS2012
                End Select
            End If
        Next
        ' Runs only when neither pass matched, just before Undetermined is returned.
        af.kt()
        Return o.ae.Undetermined
    End Function
End Class
