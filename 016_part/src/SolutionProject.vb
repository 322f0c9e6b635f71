''' <summary>
''' Splits one project line of a solution on a fixed separator and takes the odd-numbered pieces as
''' type id, name, project file and GUID, turning the project file into a full path.
''' IsSupportedProject then tests that path against two patterns for
''' SolutionFile.GetBuildableProjectPaths.
''' </summary>
Public NotInheritable Class SolutionProject
    Public ProjectTypeId As String
    Public ProjectName As String
    Public ProjectPath As String
    Public ProjectGuid As String
    Public Solution As SolutionFile

    Public Sub New()
    End Sub

    Public Sub New(ownerSolution As SolutionFile, projectLine As String)
        Me.New()
        Solution = ownerSolution
        Dim parts As String() = Split(projectLine, aj.le(920648044))
        ' Each field is set only if enough pieces exist. With pieces 0 to 4 (UBound 4),
        ' ProjectTypeId and ProjectName are set while ProjectPath and ProjectGuid stay Nothing.
        If UBound(parts) > 0 Then
            ProjectTypeId = parts(1)
        End If
        If UBound(parts) > 2 Then
            ProjectName = parts(3)
        End If
        If UBound(parts) > 4 Then
            Dim projectFile As String = parts(5)
            If projectFile Like aj.le(920636075) Then
                ' Mid from position 18 keeps the file from its eighteenth character on, dropping
                ' the first seventeen before the new prefix is added and separators are replaced.
                projectFile = aj.le(920636034) & Mid(projectFile, 18)
                projectFile = Replace(projectFile, aj.le(920648052), aj.le(920648240))
            Else
                ' Any other file name is taken as relative and joined to the owning solution's
                ' DirectoryPath.
                projectFile = Solution.DirectoryPath & aj.le(920648240) & projectFile
            End If
            ProjectPath = projectFile
        End If
        If UBound(parts) > 6 Then
            ProjectGuid = parts(7)
        End If
    End Sub

    Public Function IsSupportedProject() As Boolean
        ' Upper-casing makes the pattern test ignore letter case. A project whose line was too
        ' short to set ProjectPath throws here.
        Dim upperPath As String = ProjectPath.ToUpper().Trim()
        If upperPath Like aj.le(920636056) OrElse upperPath Like aj.le(920636137) Then
            Return True
        End If
        Return False
    End Function
End Class
