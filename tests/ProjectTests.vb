' Whole projects through VBProjectFile, in the order the worker runs them: check, convert, statistics.
Public Class ProjectTests

    ''' <summary>
    ''' The steps run in this order: the keyword cache, then problems. Conversion and statistics run
    ''' only when no critical problem was found. The cross-reference thread is joined, when one was
    ''' started, so its work ends before the caller's asserts.
    ''' </summary>
    Private Shared Function ConvertAsTheWorkerDoes(ByVal projectId As Integer) As VBProjectFile
        Dim project As New VBProjectFile(projectId, True)
        project.PopulateKeywordCache()
        project.FindVBCodeProblems()
        If Not HasCriticalProblems(projectId) Then
            project.DoConversion()
            project.UpdateProjectConversionStats(1.5)
            If project.CrossReferenceFileThread IsNot Nothing Then project.CrossReferenceFileThread.Join()
        End If
        Return project
    End Function

    <Fact>
    Public Sub AProjectConvertsToACSharpProjectThatCompiles()
        Dim folder As String = OpenNewDatabase()
        DetermineIfTrialVersion()
        Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(folder))

        ConvertAsTheWorkerDoes(projectId)

        Dim target As String = Path.Combine(folder, "CS")
        Assert.True(File.Exists(Path.Combine(target, "Proj1.csproj")))
        Dim sources As String() = {Path.Combine(target, "Module1.cs"), Path.Combine(target, "Shapes.cs")}
        Using provider As New Microsoft.CSharp.CSharpCodeProvider()
            ' The converted C# is compiled in memory as an executable, since it has a Main.
            ' Microsoft.VisualBasic.dll is referenced for any VB runtime calls it keeps.
            Dim results = provider.CompileAssemblyFromFile(New CodeDom.Compiler.CompilerParameters({"System.dll", "System.Core.dll", "Microsoft.VisualBasic.dll"}) With {.GenerateInMemory = True, .GenerateExecutable = True}, sources)
            ' Warnings are allowed; only errors fail the test.
            Assert.Equal(0, results.Errors.Cast(Of CodeDom.Compiler.CompilerError).Count(Function(e) Not e.IsWarning))
        End Using

        Dim row As DataRow = GetProjectRow(projectId)
        Assert.Equal(CInt(ProjectStatus.Conversion_Finished), CInt(row("ProjectStatusId")))
        Assert.True(CInt(row("VBLinesOfCode")) > 0)
        Assert.True(CInt(row("CSLinesOfCode")) > 0)
        Assert.Equal(2, GetFilesInProject(projectId).Rows.Count)
    End Sub

    <Fact>
    Public Sub AProjectPastTheTrialLimitIsRefusedAndMarked()
        Dim folder As String = OpenNewDatabase()
        DetermineIfTrialVersion()
        Assert.True(IsTrialVersion)
        ' Padding Shapes.vb with TrialLines + 10 comment lines makes the project larger than the
        ' trial allows.
        Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(folder, TrialLines + 10))

        ConvertAsTheWorkerDoes(projectId)

        ' This passes when no CS folder exists, or when it exists without a converted Shapes.cs.
        Assert.False(Directory.Exists(Path.Combine(folder, "CS")) AndAlso File.Exists(Path.Combine(folder, "CS", "Shapes.cs")))
        Assert.Equal(CInt(ProjectStatus.Trial_Limit_Exceeded), GetProjectStatusId(projectId))
    End Sub

    <Fact>
    Public Sub AVisualStudio2010ProjectFileIsTakenFor2010ThoughItsProductVersionIs8()
        OpenNewDatabase()
        Dim vbproj As String = WriteConsoleProject(NewFolder())
        ' ToolsVersion 4.0 and framework v4.0 are paired with a ProductVersion of 8.0.30703. The
        ' version must follow the former.
        File.WriteAllText(vbproj, File.ReadAllText(vbproj).Replace("ToolsVersion=""15.0""", "ToolsVersion=""4.0""").Replace("v4.5", "v4.0").Replace("<OutputType>", "<ProductVersion>8.0.30703</ProductVersion><OutputType>"))
        Dim projectId As Integer = InsertOrFindProject(vbproj)
        Assert.Equal(VisualStudioVersionEnum.VS2010, GetProjectVisualStudioVersion(projectId))
        ' With no version stored, the converter takes it from the file itself.
        ExecSql("UPDATE Project SET VSVersion = NULL WHERE Id = ?", projectId)
        Assert.Equal(VisualStudioVersions.VisualStudio2010, New VBProjectFile(projectId, True).VisualStudioVersion)
    End Sub

End Class
