' The converter worker vbtocsexe as the program and the console converter start it: check and convert (C), find problems (F), script (S).
Public Class WorkerTests

    <Fact>
    Public Sub ConvertModeWritesTheCSharpProjectAndFindModeOnlyRecordsProblems()
        Dim folder As String = OpenNewSharedDatabase()
        Try
            Dim converted As String = Path.Combine(folder, "a")
            Dim checkedOnly As String = Path.Combine(folder, "b")
            Directory.CreateDirectory(converted)
            Directory.CreateDirectory(checkedOnly)
            Dim convertId As Integer = InsertOrFindProject(WriteConsoleProject(converted))
            Dim checkId As Integer = InsertOrFindProject(WriteConsoleProject(checkedOnly))
            ModOleDb.CloseDatabase()

            RunProgram("vbtocsexe.exe", "C 0 " & convertId)
            RunProgram("vbtocsexe.exe", "F 0 " & checkId)

            OpenDatabase()
            Assert.True(File.Exists(Path.Combine(converted, "CS", "Shapes.cs")))
            Assert.Equal(CInt(ProjectStatus.Conversion_Finished), GetProjectStatusId(convertId))
            Assert.False(Directory.Exists(Path.Combine(checkedOnly, "CS")))
            Assert.Equal(CInt(ProjectStatus.Not_Converted), GetProjectStatusId(checkId))
            Assert.Equal(2, ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ProjectFile WHERE ProjectId = ?", checkId))
        Finally
            ForgetSharedDatabase()
        End Try
    End Sub

    <Fact>
    Public Sub ScriptModeConvertsTheSavedScriptText()
        InitializeSettings()
        Dim savedVb As String = ApplicationSettings.VbScriptText
        Try
            ApplicationSettings.VbScriptText = "Dim total As Integer = 2 + 3"
            ApplicationSettings.CsScriptText = ""
            SaveSettings()

            RunProgram("vbtocsexe.exe", "S 0")

            InitializeSettings()
            Assert.Contains("int total = 2 + 3;", ApplicationSettings.CsScriptText)
        Finally
            ApplicationSettings.VbScriptText = savedVb
            SaveSettings()
        End Try
    End Sub

End Class
