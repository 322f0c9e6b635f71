' The program's modules keep one database connection and one set of settings, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSetup
    ''' <summary>
    ''' A new empty folder under the temp folder, ending with a separator.
    ''' </summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "vbtocs-tests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Opens a new database made from the template in a folder of its own.
    ''' </summary>
    Public Function OpenNewDatabase() As String
        Dim folder As String = NewFolder()
        ModOleDb.CloseDatabase()
        ApplicationSettings.DatabaseLocation = folder
        Assert.True(ModOleDb.OpenDatabase())
        Return folder
    End Function
End Module

Friend Module ProgramRunner
    ''' <summary>
    ''' The programs' own output folder (bin/ at the repository root), where the worker, the console converter and the template lie.
    ''' </summary>
    Public Function ProgramFolder() As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "bin"))
    End Function

    ''' <summary>
    ''' Runs one of the programs under mono and returns what it printed.
    ''' </summary>
    Public Function RunProgram(ByVal exeName As String, ByVal arguments As String, Optional ByVal workingDirectory As String = Nothing) As String
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(ProgramFolder(), exeName) & """ " & arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = If(workingDirectory, ProgramFolder())}
        ' The programs build some paths with backslashes, as on Windows.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            Assert.True(p.WaitForExit(120000), exeName & " did not end")
            Return output
        End Using
    End Function

    ''' <summary>
    ''' Opens a new database and stores its folder as the DatabaseLocation setting, so that the programs started by a test use it too.
    ''' </summary>
    Public Function OpenNewSharedDatabase() As String
        InitializeSettings()
        Dim folder As String = OpenNewDatabase()
        SaveSettings()
        Return folder
    End Function

    Public Sub ForgetSharedDatabase()
        ModOleDb.CloseDatabase()
        ApplicationSettings.DatabaseLocation = ""
        SaveSettings()
    End Sub
End Module
