' The converter worker vbtocsexe as the program and the console converter start it: check and convert (C), find problems (F), script (S).
Public Class WorkerTests

    <Fact>
    Public Sub ConvertModeWritesTheCSharpProjectAndFindModeOnlyRecordsProblems()
        ' The new database's folder is saved as the DatabaseLocation setting, so the worker
        ' processes started below open the same database.
        Dim folder As String = OpenNewSharedDatabase()
        Try
            Dim converted As String = Path.Combine(folder, "a")
            Dim checkedOnly As String = Path.Combine(folder, "b")
            Directory.CreateDirectory(converted)
            Directory.CreateDirectory(checkedOnly)
            Dim convertId As Integer = InsertOrFindProject(WriteConsoleProject(converted))
            Dim checkId As Integer = InsertOrFindProject(WriteConsoleProject(checkedOnly))
            ' The test's connection stays closed while the workers run and is opened again
            ' afterwards to read what they recorded.
            ModOleDb.CloseDatabase()

            ' The arguments are the mode letter, 0 and the project id. Each RunProgram call waits
            ' for the worker to end, so the checks below see finished work.
            RunProgram("vbtocsexe.exe", "C 0 " & convertId)
            RunProgram("vbtocsexe.exe", "F 0 " & checkId)

            OpenDatabase()
            Assert.True(File.Exists(Path.Combine(converted, "CS", "Shapes.cs")))
            Assert.Equal(CInt(ProjectStatus.Conversion_Finished), GetProjectStatusId(convertId))
            ' Find mode writes no CS folder and leaves the status Not_Converted, yet it records
            ' the project's files: the written console project gives two ProjectFile rows.
            Assert.False(Directory.Exists(Path.Combine(checkedOnly, "CS")))
            Assert.Equal(CInt(ProjectStatus.Not_Converted), GetProjectStatusId(checkId))
            Assert.Equal(2, ExecSqlReturnFirstInt("SELECT COUNT(*) FROM ProjectFile WHERE ProjectId = ?", checkId))
        Finally
            ' Clearing the saved location stops later tests, and the programs they start, from
            ' using this temporary database.
            ForgetSharedDatabase()
        End Try
    End Sub

    <Fact>
    Public Sub ScriptModeConvertsTheSavedScriptText()
        InitializeSettings()
        Dim savedVb As String = ApplicationSettings.VbScriptText
        Try
            ApplicationSettings.VbScriptText = "Dim total As Integer = 2 + 3"
            ' CsScriptText is emptied so that any C# found after the run can only have come from
            ' the worker.
            ApplicationSettings.CsScriptText = ""
            SaveSettings()

            RunProgram("vbtocsexe.exe", "S 0")

            ' Reloading reads the settings the worker saved.
            InitializeSettings()
            Assert.Contains("int total = 2 + 3;", ApplicationSettings.CsScriptText)
        Finally
            ApplicationSettings.VbScriptText = savedVb
            SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub AWorkerStartedByAWindowReportsToItsWindowProcedure()
        Dim folder As String = OpenNewSharedDatabase()
        Try
            Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(folder))
            ModOleDb.CloseDatabase()
            Using window As New MessageWindow
                window.Show()
                ' modVbtocs is Friend in the program: its StartConverterProcess is reached by reflection.
                Dim start As Reflection.MethodInfo = GetType(ModCommon).Assembly.GetType("vbtocs.modVbtocs").GetMethod("StartConverterProcess",
                    {GetType(Integer), GetType(Integer), GetType(VisualStudioVersionEnum), GetType(String), GetType(ProblemTypes).MakeByRefType()})
                ' The window handle is passed as an Integer, and Nothing fills the ByRef
                ' ProblemTypes argument. Invoke returns the started worker process.
                Using worker As Process = CType(start.Invoke(Nothing, New Object() {projectId, window.Handle.ToInt32(), VisualStudioVersionEnum.VS2017, "C", Nothing}), Process)
                    Assert.NotNull(worker)
                    Dim started As Date = Now
                    ' Messages are pumped while waiting so that the window procedure receives what
                    ' the worker sends. The loop gives up after 120 seconds.
                    Do Until worker.HasExited OrElse Now.Subtract(started).TotalSeconds > 120
                        Application.DoEvents()
                        Threading.Thread.Sleep(5)
                    Loop
                End Using
                ' One more pass delivers the messages still queued when the worker exited.
                Application.DoEvents()
                Assert.Contains(New KeyValuePair(Of Integer, Long)(23489, projectId), window.Messages)
                Assert.True(window.Messages.Count > 10)
            End Using
            OpenDatabase()
            Assert.Equal(CInt(ProjectStatus.Conversion_Finished), GetProjectStatusId(projectId))
        Finally
            ForgetSharedDatabase()
        End Try
    End Sub

End Class


' A window that keeps the converter messages (23478-23494) its window procedure receives.
Friend Class MessageWindow
    Inherits Form

    Public ReadOnly Messages As New List(Of KeyValuePair(Of Integer, Long))

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only messages in the converter range are kept, with LParam widened to Long. Every
        ' message still goes to the base procedure, so the form behaves normally.
        If m.Msg >= 23478 AndAlso m.Msg <= 23494 Then Messages.Add(New KeyValuePair(Of Integer, Long)(m.Msg, m.LParam.ToInt64()))
        MyBase.WndProc(m)
    End Sub
End Class
