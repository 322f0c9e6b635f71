' The console converter vbtocscmd: a line to standard output, .vb files to an output folder, projects through the workers, wrong options.
Public Class ConsoleTests

    <Fact>
    Public Sub ALineConvertsToStandardOutput()
        ' The /L: option and its VB line go as one quoted argument so the spaces stay inside it.
        ' The output is expected to hold a "C# " label followed by the converted statement.
        Dim output As String = RunProgram("vbtocscmd.exe", """/L:Dim x As Integer = 5""")
        Assert.Contains("C# ", output)
        ' Carriage returns are removed first, so the check for a line feed before "int x = 5;"
        ' holds whether the program writes CRLF or LF line endings.
        Assert.Contains(vbLf & "int x = 5;", output.Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub VBFilesConvertIntoTheOutputFolder()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.vb"), "Module A" & vbCrLf & "    Sub Main()" & vbCrLf & "    End Sub" & vbCrLf & "End Module")
        File.WriteAllText(Path.Combine(folder, "b.vb"), "Class B" & vbCrLf & "End Class")

        ' The file names and the /O: folder are relative, and the temporary folder is passed as
        ' the third argument. The .cs files are expected under folder\out with the same base names
        ' as the .vb files.
        RunProgram("vbtocscmd.exe", "a.vb b.vb /O:out", folder)

        Assert.Contains("class A", File.ReadAllText(Path.Combine(folder, "out", "a.cs")))
        Assert.Contains("class B", File.ReadAllText(Path.Combine(folder, "out", "b.cs")))
    End Sub

    <Fact>
    Public Sub ProjectsBelowAFolderConvertThroughTheWorkers()
        Dim folder As String = OpenNewSharedDatabase()
        Try
            ' The project sits two folders down, so it can be found only by the /S search below
            ' the folder that is given.
            Dim projectFolder As String = Path.Combine(folder, "sub", "proj")
            Directory.CreateDirectory(projectFolder)
            WriteConsoleProject(projectFolder)
            ' The database is closed before the separate process runs, so that process can open
            ' the same data file.
            ModOleDb.CloseDatabase()

            ' The wildcard path is quoted as one argument. /S searches the subfolders and /P:2
            ' asks for two workers.
            Dim output As String = RunProgram("vbtocscmd.exe", """" & Path.Combine(folder, "*.vbproj") & """ /S /P:2")

            Assert.Contains("1 VB project converted", output)
            ' The converted project is expected in a CS folder beside the .vbproj.
            Assert.True(File.Exists(Path.Combine(projectFolder, "CS", "Proj1.csproj")))
        Finally
            ' Runs even when an assertion above fails.
            ForgetSharedDatabase()
        End Try
    End Sub

    <Fact>
    Public Sub TheVBProjectsOfASolutionConvert()
        Dim folder As String = OpenNewSharedDatabase()
        Try
            Directory.CreateDirectory(Path.Combine(folder, "P1"))
            WriteConsoleProject(Path.Combine(folder, "P1"))
            ' The solution lists one project by a path relative to the solution folder, so
            ' P1\Proj1.vbproj is reached only through the .sln.
            File.WriteAllText(Path.Combine(folder, "X.sln"), String.Join(vbCrLf, {"",
                "Microsoft Visual Studio Solution File, Format Version 12.00",
                "# Visual Studio 15",
                "Project(""{F184B08F-C81C-45F6-A57F-5ABD9991F28F}"") = ""Proj1"", ""P1\Proj1.vbproj"", ""{11111111-2222-3333-4444-555555555555}""",
                "EndProject"}))
            ModOleDb.CloseDatabase()

            RunProgram("vbtocscmd.exe", "X.sln", folder)

            ' The project's Shapes source is expected to be converted into P1\CS.
            Assert.True(File.Exists(Path.Combine(folder, "P1", "CS", "Shapes.cs")))
        Finally
            ForgetSharedDatabase()
        End Try
    End Sub

    <Fact>
    Public Sub AWrongOptionPrintsItsErrorAndTheUsageOnce()
        ' 1999 is not accepted after /V, and the error message is expected to repeat the value
        ' that was given.
        Dim output As String = RunProgram("vbtocscmd.exe", "/V:1999")
        Assert.Contains("Invalid Visual Studio version specified after /V 1999", output)
        ' The usage text must appear exactly once, both after an error and when it is asked for
        ' with /?.
        Assert.Equal(1, CountOf(output, "Usage:"))
        Assert.Equal(1, CountOf(RunProgram("vbtocscmd.exe", "/?"), "Usage:"))
    End Sub

    Private Shared Function CountOf(ByVal text As String, ByVal part As String) As Integer
        ' Each removed occurrence shortens the text by part.Length. For example, "Usage: x Usage:"
        ' has 15 characters and " x " has 3, so (15 - 3) \ 6 = 2.
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

End Class
