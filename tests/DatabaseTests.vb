' The database: made from the template on first open, projects registered once, and the report queries over what was inserted.
Public Class DatabaseTests

    <Fact>
    Public Sub OpenDatabaseMakesTheDataFileAndInsertOrFindProjectKeepsOneIdPerPath()
        Dim folder As String = OpenNewDatabase()
        ' Opening a new database is expected to create vbtocs.mdb in the returned folder.
        Assert.True(File.Exists(Path.Combine(folder, "vbtocs.mdb")))

        Dim vbproj As String = Path.Combine(folder, "App.vbproj")
        File.WriteAllText(vbproj, "<Project />")
        Dim id As Integer = InsertOrFindProject(vbproj)
        Assert.NotEqual(0, id)
        ' Registering the same path again returns the first id and does not add a second row.
        Assert.Equal(id, InsertOrFindProject(vbproj))
        Assert.Equal(id, FindProject(vbproj))
        ' FindProject returns 0 for a path that was never registered.
        Assert.Equal(0, FindProject(Path.Combine(folder, "Other.vbproj")))
    End Sub

    <Fact>
    Public Sub GroupAndReportQueriesReturnTheRowsInserted()
        Dim folder As String = OpenNewDatabase()
        ' The version given at registration is stored with the project and read back per group
        ' below.
        Dim projectId As Integer = InsertOrFindProject(Path.Combine(folder, "App.vbproj"), VisualStudioVersionEnum.VS2010)
        Dim groupId As Integer = GetOrInsertProjectGroupNamed("nightly")
        InsertProjectGroupProject(groupId, projectId)

        Dim projects As DataTable = GetProjectsInGroup(groupId, "")
        Assert.Equal(1, projects.Rows.Count)
        Assert.Equal(projectId, CInt(projects.Rows(0)("Id")))
        Assert.Equal(groupId, GetProjectGroupNamed("nightly"))
        ' GetProjectsInProjectGroup maps each project id in the group to its stored version.
        Assert.Equal(VisualStudioVersionEnum.VS2010, GetProjectsInProjectGroup(groupId)(projectId))

        Dim fileId As Integer = InsertOrFindFile(folder, "Module1.vb", "Module1.cs")
        ' The same folder and file names return the same file id.
        Assert.Equal(fileId, InsertOrFindFile(folder, "Module1.vb", "Module1.cs"))
        InsertOrFindProjectFile(projectId, fileId)
        ' One conversion note and one project problem are inserted, so each query below counts
        ' from these two rows.
        InsertConversionNote(ConversionMessageCode.Missing_assembly_reference_added_for_type, fileId, projectId, 12, "", "x = 1;", 10, "x = 1")
        InsertProjectProblem(projectId, ProblemTypes.No_VB_Files_in_Project, "")

        Assert.Equal(1, GetNotesByFile(projectId).Rows.Count)
        Assert.Equal("Module1.vb", CStr(GetNotesByType(projectId, fileId).Rows(0)("FileNameWithoutDirectory")))
        Assert.Equal(1, GetNbrNotesForFile(projectId, fileId))
        Assert.Equal(1, GetProblemsBySeverity(projectId, 0).Rows.Count)
        ' The combined report is expected to hold the note and the problem, giving 2 rows.
        Assert.Equal(2, GetCombinedReportBySeverity(projectId).Rows.Count)
        Assert.Equal(1, GetGroupProblems(groupId, "").Rows.Count)
        ' The No_VB_Files_in_Project problem is expected to count as critical.
        Assert.True(HasCriticalProblems(projectId))
    End Sub

    <Fact>
    Public Sub CompilerErrorTypesAreFoundOrAddedOnce()
        OpenNewDatabase()
        Dim errorTypeId As Integer = GetCompilerErrorTypeId("CS0103", False)
        Assert.NotEqual(0, errorTypeId)
        ' A code that is looked up again returns its first id. A different code gets a different
        ' id.
        Assert.Equal(errorTypeId, GetCompilerErrorTypeId("CS0103", False))
        Assert.NotEqual(errorTypeId, GetCompilerErrorTypeId("CS0168", True))
    End Sub

End Class
