' Runs the command-line conversion of VB code to C#: it reads switches and paths from the command
' line, expands wildcard paths into .vb, .vbproj and .sln files, and collects single lines, files
' and project ids into module-level lists. Lines and .vb files are converted inside this process
' and either printed or written as .cs files. Projects are grouped by Visual Studio version and
' handed in batches to version-specific worker executables that run in parallel. Main fixes the
' order: settings, compiler and trial detection and the database come before any project id is
' inserted or looked up. In bulk-test mode the conversion pass repeats without end, taking project
' ids from a shared table and writing results back to it after each pass.
Namespace vbtocscmd
Module Module1
    ''' <summary>
    ''' Raw path arguments as typed, possibly with a wildcard in the last segment; the Scan methods
    ''' expand them into vbProjects and vbFiles.
    ''' </summary>
    Private projectPaths As New List(Of String)
    Private solutionPaths As New List(Of String)
    Private vbFilePaths As New List(Of String)
    Private groups As New List(Of String)
    ''' <summary>
    ''' VB source lines given with /L; ConvertLines converts each one and echoes it to the console.
    ''' </summary>
    Private lines As New List(Of String)
    Private searchSubdirectories As Boolean = False
    Private vbProjects As New List(Of String)
    Private vbFiles As New List(Of String)
    ''' <summary>
    ''' Upper bound on worker processes alive at once in ConvertProjects; it starts from the setting
    ''' and can be replaced by /P.
    ''' </summary>
    Private nbrProcesses As Integer = 0
    ''' <summary>
    ''' Set by /V. While it stays Undetermined, lines and files use the highest installed version
    ''' and projects use the version recorded for each project.
    ''' </summary>
    Private versionEnum As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined
    ''' <summary>
    ''' Most project ids passed on one worker command line; ConvertProjects lowers it when there are
    ''' too few projects to give every allowed process a batch.
    ''' </summary>
    Private batchSize As Integer = 50
    Private outputDir As String = ""
    ''' <summary>
    ''' Version string such as 2010 mapped to the project ids to convert with that version's worker
    ''' executable.
    ''' </summary>
    Private vbVersionProjects As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Project id mapped to the path or full name printed when its worker starts; repeats of an id
    ''' are kept out of this map only.
    ''' </summary>
    Private vbProjectNames As New Dictionary(Of Integer, String)
    Private argErrorsFound As Boolean = False
    Private startTime As Date = Now
    ''' <summary>
    ''' Subtracted from the totals in PrintConversionStatistics so that skipped inputs are not
    ''' counted as converted.
    ''' </summary>
    Private filesExceedingTrial As Integer = 0
    Private projectsExceedingTrial As Integer = 0
    Private isBulkTest As Boolean = False
    Public CurrentProject As Object = Nothing

    ''' <summary>
    ''' Returns early with usage text on an argument error or failed validation, except in bulk-test
    ''' mode, where both checks are skipped.
    ''' </summary>
    Sub Main()
        PrintHeader()
        InitializeSettings()
        nbrProcesses = NbrParallelProcesses
        DetectDotNetFrameworkVersionsInstalled()
        DetectCompilerPaths()
        DetermineIfTrialVersion()
        OpenDatabase()
        GetCommandLineArguments()

        ' Releases any rows this machine held before new ones are fetched.
        If isBulkTest Then
            InitializeBulkTest()
        End If

        If Not isBulkTest AndAlso argErrorsFound Then
            PrintUsage()
            Exit Sub
        End If

        ' Files must be scanned before ValidateCommandLineArguments, which counts the expanded
        ' lists rather than the raw arguments.
        ScanForVBFiles()
        ScanForProjects()
        ScanForSolutions()
        ' Projects found by ScanForProjects and ScanForSolutions get database ids here; GetGroups
        ' then adds ids from named groups to the same dictionaries.
        PopulateProjectDictionaries()
        GetGroups()

        If Not isBulkTest AndAlso Not ValidateCommandLineArguments() Then
            PrintUsage()
            Exit Sub
        End If

        Do
            If isBulkTest Then ScanForBulkTestProjects()

            ConvertLines()
            ConvertVBFiles()
            ConvertProjects()

            ' Only bulk-test mode repeats the conversion. Each pass fetches the queued projects
            ' first and then writes results back to the central table.
            If Not isBulkTest Then Exit Do

            UpdateBulkTestProjects()
        Loop

        PrintConversionStatistics()
    End Sub

    ''' <summary>
    ''' Clears the machine column and sets the status id back to 1 on shared Project rows claimed by
    ''' this machine, so they can be handed out again; single quotes in the machine name are doubled
    ''' to stay inside the SQL literal.
    ''' </summary>
    Private Sub InitializeBulkTest()
        ' This code is for pulling projects from a central master %database on a shared drive - not for normal use 
        ExecSql("update [buildhost.example].vbtocs.dbo.Project set machine=null, projectstatusid=1 where machine='" & Replace(My.Computer.Name, "'", "''") & "'")
    End Sub


    ''' <summary>
    ''' Fetches the ids this machine should convert from a stored procedure, filed by the version
    ''' string in the second column. It replaces the earlier dictionary, so each pass only holds the
    ''' newly fetched projects.
    ''' </summary>
    Private Sub ScanForBulkTestProjects()
        Dim procIdsSql As String = "exec [buildhost.example].vbtocs.[dbo].[GetProjectIdsToConvert] '" & Replace(My.Computer.Name, "'", "''") & "'"
        vbVersionProjects = New Dictionary(Of String, List(Of Integer))

        Do
            ' Runs on every poll so that worker files updated on the shared drive are in place
            ' before the next batch starts.
            CopyExecutablesIfChanged()

            Dim bulkTestCmd As New OleDbCommand(procIdsSql, Con)
            Dim rdr As OleDbDataReader = bulkTestCmd.ExecuteReader
            Dim idCount As Integer = 0

            While rdr.Read
                idCount += 1
                Dim projectId As Integer = rdr.GetInt32(0)
                Dim versionStr As String = rdr.GetString(1)

                If Not vbVersionProjects.ContainsKey(versionStr) Then
                    vbVersionProjects.Add(versionStr, New List(Of Integer))
                End If

                vbVersionProjects(versionStr).Add(projectId)
            End While

            rdr.Close()

            ' Polls once a second until at least one id arrives, which also guarantees that
            ' UpdateBulkTestProjects has an id to put in its list.
            If idCount <> 0 Then Exit Do

            Console.WriteLine("Waiting...")
            Threading.Thread.Sleep(1000)
        Loop

    End Sub

    ''' <summary>
    ''' Copies the result columns of each converted project from the local project table to the
    ''' central one, matched by id; with ids 7 and 9 the statement ends in "in (7,9)".
    ''' </summary>
    Private Sub UpdateBulkTestProjects()
        Dim UpdateSql As String = "update p1 set projectstatusid = p2.ProjectStatusId, FinalPassNbr = p2.FinalPassNbr, LastConvertedDate = p2.LastConvertedDate, 
VBLinesOfCode = p2.VBLinesOfCode, CSLinesOfCode = p2.CSLinesOfCode, CSLinesInError = p2.CSLinesInError, PctAccurate = p2.PctAccurate,
Notes = p2.Notes, Problems = p2.Problems, Errors = p2.Errors
from [buildhost.example].vbtocs.dbo.project p1
join dbo.project p2 on p1.id=p2.id and p2.id in ("

        For Each Key As String In vbVersionProjects.Keys
            For Each projectId As Integer In vbVersionProjects(Key)
                UpdateSql &= projectId & ","
            Next projectId
        Next Key

        ' Drops the comma left after the last id before closing the list.
        UpdateSql = Left(UpdateSql, UpdateSql.Length - 1) & ")"

        ExecSql(UpdateSql)
    End Sub

    ''' <summary>
    ''' Refreshes the worker executables and libraries in the startup folder from the shared drive,
    ''' except on the one machine named in the first check.
    ''' </summary>
    Private Sub CopyExecutablesIfChanged()
        If My.Computer.Name = "BUILDHOST.EXAMPLE" Then Exit Sub

        Dim copyFrom As String = "Z:\v\vbtocs\bin\"
        Dim filenames() As String = New String() {"vbtocsexe.exe", "vbtocsexe2.exe", "vbtocsexe3.exe", "vbtocsexe4.exe", "vbtocsexe5.exe", "vbtocsexe6.exe", "vbtocsexe7.exe", "vbtocsdll.dll", "vbtocsdll2.dll", "vbtocsdll3.dll", "vbtocsdll4.dll", "vbtocsdll5.dll", "vbtocsdll6.dll", "vbtocsdll7.dll"}

        For Each filename As String In filenames
            Dim fileFrom As String = copyFrom & filename
            Dim fileTo As String = ApplicationStartupPath() & filename

            If IO.File.Exists(fileTo) Then
                Dim fiFrom As New IO.FileInfo(fileFrom)
                Dim fiTo As New IO.FileInfo(fileTo)

                ' A file counts as current only when both its size and its last write time match;
                ' a missing local copy always falls through to the overwrite copy.
                If fiFrom.Length = fiTo.Length AndAlso fiFrom.LastWriteTime = fiTo.LastWriteTime Then
                    ' up to date, nothing to do
                    Continue For
                End If
            End If
            ' copy from shared drive
            IO.File.Copy(fileFrom, fileTo, True)
        Next filename

    End Sub

    ''' <summary>
    ''' Reports each project argument whose stored status id is 5 as exceeding the trial line limit
    ''' and counts it. Any exception is swallowed, so the statistics still print.
    ''' </summary>
    Private Sub PrintProjectsExceedingTrial()
        Try
            For Each projectPath As String In projectPaths
                If GetProjectStatusId(FindProject(projectPath)) = 5 Then
                    PrintCommandLineArgumentError("Error - " & projectPath & " exceeds trial limitation of " & TrialLines & " lines.")
                    projectsExceedingTrial += 1
                End If
            Next projectPath

            If projectsExceedingTrial > 0 Then
                Console.WriteLine()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Prints totals for lines, files and projects, leaving out any category with nothing in it,
    ''' then the time elapsed since the module's start time was set.
    ''' </summary>
    Private Sub PrintConversionStatistics()
        Dim endTime As Date = Now
        Dim elapsed As TimeSpan = endTime.Subtract(startTime)
        Console.WriteLine()

        ' Must run before the project total is printed, because it fills projectsExceedingTrial.
        PrintProjectsExceedingTrial()
        If lines.Count > 0 Then Console.WriteLine(lines.Count & " line" & IIf(lines.Count > 1, "s", "") & " converted")
        If vbFiles.Count > 0 Then
            ' With 5 files, of which 2 exceeded the trial limit, this prints "3 VB files
            ' converted".
            Dim filesConverted = vbFiles.Count - filesExceedingTrial
            Console.WriteLine(filesConverted & " VB file" & IIf(filesConverted > 1, "s", "") & " converted")
        End If
        If vbProjectNames.Count > 0 Then
            Dim projectsConverted = vbProjectNames.Count - projectsExceedingTrial
            Console.WriteLine(projectsConverted & " VB project" & IIf(projectsConverted > 1, "s", "") & " converted")
        End If
        Console.WriteLine()

        Console.WriteLine("Elapsed time " & elapsed.ToString())
    End Sub

    ''' <summary>
    ''' A version given with /V overrides the highest installed Visual Studio version; each line is
    ''' converted in memory and shown as a VB/C# pair.
    ''' </summary>
    Private Sub ConvertLines()
        Dim langLevel As VisualStudioVersionEnum = HighestVSVersionInstalled()

        If versionEnum <> VisualStudioVersionEnum.Undetermined Then langLevel = versionEnum

        For Each line As String In lines
            Dim newCode As String = ConvertText(line, langLevel, Nothing)
            Console.WriteLine("VB " & line)
            Console.WriteLine("C# " & newCode)
            Console.WriteLine()
        Next line
    End Sub

    ''' <summary>
    ''' Each file is converted whole in this process. The target keeps the source name with .cs in
    ''' place of the last three characters, so d:\code\a.vb becomes d:\code\a.cs, or a.cs inside the
    ''' -O directory.
    ''' </summary>
    Private Sub ConvertVBFiles()
        Dim langLevel As VisualStudioVersionEnum = HighestVSVersionInstalled()

        If versionEnum <> VisualStudioVersionEnum.Undetermined Then langLevel = versionEnum

        For Each vbFile As String In vbFiles
            Console.WriteLine("Converting " & vbFile)
            Dim targetFile As String = Left(vbFile, Len(vbFile) - 3) & ".cs"

            If outputDir <> "" Then
                Dim targetName As String = New System.IO.FileInfo(vbFile).Name

                targetFile = Path.Combine(outputDir, Left(targetName, Len(targetName) - 3) & ".cs")
            End If

            Dim vbText As String = ReadFileToString(vbFile)

            ' Under the trial, a file with more lines than TrialLines, counted by splitting on CR
            ' LF, is reported and skipped without writing any output.
            If IsTrialVersion AndAlso Split(vbText, vbNewLine).Length > TrialLines Then
                PrintCommandLineArgumentError("Error - " & vbFile & " exceeds trial limitation of " & TrialLines & " lines.")
                filesExceedingTrial += 1
                Continue For
            End If

            ' An empty source file produces no .cs file.
            If vbText <> "" Then
                Dim csText As String = ConvertText(vbText, langLevel, Nothing)
                WriteStringToFile(targetFile, csText)
            End If
        Next vbFile
    End Sub

    ''' <summary>
    ''' Gives every scanned project a database id, inserting it if needed, and files the id under a
    ''' version string: the /V version when one was given, otherwise the version recorded for the
    ''' project.
    ''' </summary>
    Private Sub PopulateProjectDictionaries()
        Dim projectId As Integer

        For Each vbProject As String In vbProjects
            projectId = InsertOrFindProject(vbProject, VisualStudioVersionEnum.Undetermined)
            Dim projectName As String = ""
            Dim versionStr As String = ""

            If versionEnum <> VisualStudioVersionEnum.Undetermined Then
                versionStr = VisualStudioVersionToString(versionEnum)
            Else
                GetProjectNameVersion(projectId, projectName, versionStr)
            End If

            If Not vbVersionProjects.ContainsKey(versionStr) Then
                vbVersionProjects.Add(versionStr, New List(Of Integer))
            End If

            ' Ids are appended even when the same project was found twice, such as through a
            ' .vbproj argument and a solution; only the name map skips repeats.
            vbVersionProjects(versionStr).Add(projectId)

            If Not vbProjectNames.ContainsKey(projectId) Then
                vbProjectNames.Add(projectId, vbProject)
            End If
        Next vbProject
    End Sub

    ''' <summary>
    ''' Expands each /G group name into its projects. A name that resolves to id 0 is warned about
    ''' and skipped; each member id is filed under the version the group lookup returns for it.
    ''' </summary>
    Private Sub GetGroups()
        Dim projectId As Integer

        For Each groupname As String In groups
            projectId = GetProjectGroupNamed(groupname)
            If projectId = 0 Then
                PrintCommandLineArgumentWarning("Warning - Project group " & groupname & " Not found")
                Continue For
            End If

            Dim projects As Dictionary(Of Integer, VisualStudioVersionEnum) = GetProjectsInProjectGroup(projectId)

            For Each id As Integer In projects.Keys
                Dim versionStr As String = VisualStudioVersionToString(projects(id))

                If Not vbVersionProjects.ContainsKey(versionStr) Then
                    vbVersionProjects.Add(versionStr, New List(Of Integer))
                End If

                vbVersionProjects(versionStr).Add(id)

                If Not vbProjectNames.ContainsKey(id) Then
                    Dim projectName As String = ""

                    GetProjectFullNameVersion(id, projectName, versionStr)

                    vbProjectNames.Add(id, projectName)
                End If
            Next id
        Next groupname

    End Sub

    ''' <summary>
    ''' Succeeds only when there is at least one line, file or project to convert and -O is used
    ''' with .vb files only. The output directory is created here, with a trailing separator
    ''' appended, and then checked for existence.
    ''' </summary>
    Private Function ValidateCommandLineArguments() As Boolean
        If lines.Count + vbProjectNames.Count + vbFiles.Count = 0 Then
            PrintCommandLineArgumentError("Error - No VB code specified to convert")
            Return False
        End If

        If outputDir <> "" Then
            If vbFiles.Count = 0 Then
                PrintCommandLineArgumentError("Error - Output directory can only be specified for .vb file conversions.")
                Return False
            End If

            CreateDirectoryIfNeeded(outputDir & IO.Path.DirectorySeparatorChar)

            If Not IO.Directory.Exists(outputDir) Then
                PrintCommandLineArgumentError("Error - Could Not create output directory " & outputDir)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Always restores white afterwards, not whatever color the console had before.
    ''' </summary>
    Private Sub PrintCommandLineArgumentError(ByVal msg As String)
        Console.ForegroundColor = ConsoleColor.Red
        Console.WriteLine()
        Console.WriteLine(msg)
        Console.WriteLine()

        Console.ForegroundColor = ConsoleColor.White
    End Sub

    Private Sub PrintCommandLineArgumentWarning(ByVal msg As String)
        Console.ForegroundColor = ConsoleColor.Yellow

        Console.WriteLine()
        Console.WriteLine(msg)
        Console.WriteLine()

        Console.ForegroundColor = ConsoleColor.White
    End Sub

    Private Sub ScanForProjects()
        Dim searchPattern As String

        ' process command line arguments

        For Each projectPath As String In projectPaths
            ' Splits at the last path separator: "d:\code\*.vbproj" searches "d:\code\" for "*.vbproj".
            Dim pathParts() As String = Split(projectPath, IO.Path.DirectorySeparatorChar)

            searchPattern = pathParts(UBound(pathParts))
            pathParts(UBound(pathParts)) = ""

            ' A bare name such as test.vbproj leaves an empty folder part, which GetFiles treats
            ' as the current directory; matches are appended to vbProjects.
            GetFiles(Trim(Join(pathParts, IO.Path.DirectorySeparatorChar)), searchPattern, vbProjects)

        Next projectPath
    End Sub

    ''' <summary>
    ''' Adds every file matching the pattern under path, as full paths, to the caller's list; /S
    ''' widens the search to all subdirectories. Errors such as a missing folder go to
    ''' HandleException instead of stopping the scan.
    ''' </summary>
    Private Sub GetFiles(ByVal path As String, ByVal searchPattern As String, ByVal list As List(Of String))
        Try
            Dim paths() As String = IO.Directory.GetFiles(If(path = "", ".", path), searchPattern, IIf(searchSubdirectories, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly))

            For Each projectPath As String In paths
                list.Add(IO.Path.GetFullPath(projectPath))
            Next projectPath

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Expands wildcard solution paths the same way as project paths, then reads each solution and
    ''' adds the VB project files it names to vbProjects, so they are converted like projects given
    ''' directly.
    ''' </summary>
    Private Sub ScanForSolutions()
        For Each solutionPath As String In solutionPaths
            Dim pathParts() As String = Split(solutionPath, IO.Path.DirectorySeparatorChar)
            Dim searchPattern As String = pathParts(UBound(pathParts))

            pathParts(UBound(pathParts)) = ""

            Dim pattern As String = Trim(Join(pathParts, IO.Path.DirectorySeparatorChar))
            Dim list As New List(Of String)

            GetFiles(pattern, searchPattern, list)

            For Each sln As String In list
                Dim slnObj As New SolutionFile(sln)

                For Each vbProj As String In slnObj.VBProjectFileNames
                    vbProjects.Add(vbProj)
                Next vbProj
            Next sln

        Next solutionPath
    End Sub

    ''' <summary>
    ''' Expands .vb arguments into full file paths in vbFiles, splitting the folder part and pattern
    ''' at the last separator as ScanForProjects does.
    ''' </summary>
    Private Sub ScanForVBFiles()
        For Each vbFilePath As String In vbFilePaths
            Dim pathParts() As String = Split(vbFilePath, IO.Path.DirectorySeparatorChar)

            Dim searchPattern As String = pathParts(UBound(pathParts))
            pathParts(UBound(pathParts)) = ""

            GetFiles(Trim(Join(pathParts, IO.Path.DirectorySeparatorChar)), searchPattern, vbFiles)
        Next vbFilePath

    End Sub

    ''' <summary>
    ''' Walks the arguments after the program name, which sits at index 0. A /?, a missing value or
    ''' a bad /V version stops parsing at once and sets argErrorsFound, leaving later arguments
    ''' unread.
    ''' </summary>
    Private Sub GetCommandLineArguments()
        Dim args() As String = Environment.GetCommandLineArgs()

        For i As Integer = 1 To args.Length - 1
            Dim arg As String = args(i)

            If arg = "/?" Then
                argErrorsFound = True
                Exit Sub
            ElseIf arg Like "*.vbproj" Then
                projectPaths.Add(arg)
            ElseIf arg Like "*.sln" Then
                solutionPaths.Add(arg)
            ElseIf arg Like "*.vb" Then
                vbFilePaths.Add(arg)
            ElseIf arg.ToUpper() Like "[/-]O*" Then
                outputDir = GetArgValue(arg)
            ElseIf arg.ToUpper() = "/S" Then
                searchSubdirectories = True
            ElseIf arg.ToUpper() = "/BT" Then
                isBulkTest = True
            ElseIf arg.ToUpper() Like "/G*" Then
                Dim nbr As String = GetArgValue(arg)
                If nbr = "" Then
                    PrintCommandLineArgumentError("Error - value Not specified after /G for project group name")
                    argErrorsFound = True
                    Exit Sub
                End If
                groups.Add(nbr)
            ElseIf arg.ToUpper() Like "/L*" Then
                Dim nbr As String = GetArgValue(arg)
                If nbr = "" Then
                    PrintCommandLineArgumentError("Error - value Not specified after /L for VB line")
                    argErrorsFound = True
                    Exit Sub
                End If
                lines.Add(nbr)
            ElseIf arg.ToUpper() Like "/V*" Then
                Dim versionStr As String = GetArgValue(arg)

                If versionStr = "" Then
                    PrintCommandLineArgumentError("Error - value Not specified after /V for VB version")
                    argErrorsFound = True
                    Exit Sub
                End If

                If versionStr <> "" Then
                    Dim newVersion As VisualStudioVersionEnum = VisualStudioVersionFromString(versionStr)

                    ' An unrecognised version string is an error rather than a fallback to
                    ' auto-detection.
                    If newVersion = VisualStudioVersionEnum.Undetermined Then
                        PrintCommandLineArgumentError("Error - Invalid Visual Studio version specified after /V " & versionStr)
                        argErrorsFound = True
                        versionEnum = VisualStudioVersionEnum.Undetermined
                        Exit Sub
                    Else
                        versionEnum = newVersion
                    End If
                End If
            ElseIf arg.ToUpper() Like "/P*" Then
                Dim nbr As String = GetArgValue(arg)

                If nbr = "" Then
                    PrintCommandLineArgumentError("Error - value Not specified after /P for number of parallel processes")
                    argErrorsFound = True
                    Exit Sub
                End If

                ' A non-numeric /P value only warns and keeps the default count, unlike a missing
                ' value, which is an error.
                If Not IsNumeric(nbr) Then
                    PrintCommandLineArgumentWarning("Warning - invalid value specified for parallel processes: " & arg & ". Default setting will be used.")
                    nbrProcesses = NbrParallelProcesses
                Else
                    ' The numeric string is converted implicitly to Integer. Counts below 1 fall
                    ' back to the default setting.
                    nbrProcesses = nbr

                    ' A value of 0 or a negative value reaches this check and is replaced by the
                    ' default setting.
                    If nbrProcesses < 1 Then
                        PrintCommandLineArgumentWarning("Warning - invalid value specified for parallel processes: " & arg & ". Default setting will be used.")
                        nbrProcesses = NbrParallelProcesses
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one command line per batch of project ids for each version's worker executable,
    ''' shuffles the command lines and runs them with at most nbrProcesses alive at a time,
    ''' returning when all have exited.
    ''' </summary>
    Private Sub ConvertProjects()
        Dim versionDictionary As Dictionary(Of String, List(Of Integer)) = vbVersionProjects

        Dim nbrProjects As Integer = 0

        For Each key As String In versionDictionary.Keys
            nbrProjects += versionDictionary(key).Count
        Next key

        ' Shrinks batches when there are too few projects for every process to get a full one. For
        ' example, 20 projects and 8 processes give 20/50 = 0.4 < 8, so batchSize becomes
        ' CInt(2.5) = 2 by banker's rounding. With projects at most half the process count it
        ' becomes 0, and each id then gets its own command line. Being a module field, the reduced
        ' value carries into later bulk-test passes.
        If (nbrProjects / batchSize) < nbrProcesses Then
            batchSize = CInt(nbrProjects / nbrProcesses)
        End If

        Dim commandLines As New List(Of String)

        For Each versionStr As String In versionDictionary.Keys
            Dim processName As String = "vbtocsexe"

            ' Every worker name is 14 characters long, which is why the 2003 name carries a
            ' trailing space; versions not listed, including an empty string, use vbtocsexe8.exe.
            Select Case versionStr
                Case "2003"
                    processName &= ".exe "
                Case "2005"
                    processName &= "2.exe"
                Case "2008"
                    processName &= "3.exe"
                Case "2010"
                    processName &= "4.exe"
                Case "2012"
                    processName &= "5.exe"
                Case "2013"
                    processName &= "6.exe"
                Case "2015"
                    processName &= "7.exe"
                Case Else
                    processName &= "8.exe"
            End Select

            ' general options
            processName &= " C 0"

            Dim projectsInBatch = 0

            For Each projectId As Integer In versionDictionary(versionStr)
                processName &= " " & projectId
                projectsInBatch += 1

                If projectsInBatch >= batchSize Then
                    commandLines.Add(processName)
                    ' Keeps only the 18-character prefix, for example "vbtocsexe2.exe C 0", so the
                    ' next batch starts with the same executable and options.
                    processName = Left(processName, 18)
                    projectsInBatch = 0
                End If
            Next projectId

            ' Flushes the last partial batch; with batchSize 2 and ids 4, 5 and 6 this yields "...
            ' C 0 4 5" and "... C 0 6".
            If projectsInBatch > 0 Then commandLines.Add(processName)

        Next versionStr

        ' randomize to get a good mix of large and small projects in each process list
        Dim processes As New List(Of Process)
        Dim startupPath As String = ApplicationStartupPath()
        Dim processNbr As Integer = 0

        For Each commandLine As String In commandLines
            processNbr += 1
            Dim exeProcess = New Process()
            ' Splits the fixed-width command line: the first 14 characters name the executable in
            ' the startup folder, and everything from character 15, such as " C 0 12 34", becomes
            ' its arguments.
            Dim psi As New ProcessStartInfo(startupPath & Left(commandLine, 14), Mid(commandLine, 15))

            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.CreateNoWindow = True
            psi.WorkingDirectory = startupPath
            exeProcess.StartInfo = psi
            processes.Add(exeProcess)
        Next commandLine

        ' randomize process list
        Randomize()

        ' Swaps each entry with one at a random index. Rnd times the count is rounded by CInt and
        ' then clamped, so with 4 entries a draw of 0.9 gives 3.6, rounds to 4 and is clamped to
        ' 3.
        For i As Integer = 0 To processes.Count - 1
            Dim exeProcess As Process = processes(i)
            Dim randIndex As Integer = CInt(Rnd() * processes.Count)

            If randIndex > processes.Count - 1 Then
                randIndex = processes.Count - 1
            End If

            If randIndex < 0 Then
                randIndex = 0
            End If

            processes.Item(i) = processes.Item(randIndex)
            processes(randIndex) = exeProcess
        Next i

        Dim completedProcesses As New List(Of Process)
        Dim processesCompleted = 0

        ' completedProcesses holds the started processes not yet seen to exit. New ones are
        ' started until the limit is reached, then the list is polled until one has exited, which
        ' frees a slot.
        Do While processes.Count > 0
            Do Until completedProcesses.Count >= nbrProcesses Or processes.Count <= 0
                Dim exeProcess As Process = processes(0)

                completedProcesses.Add(exeProcess)
                processes.Remove(exeProcess)
                PrintProjectsInProcess(exeProcess)
                exeProcess.Start()
            Loop

            Do While completedProcesses.Count > 0
                For Each p As Process In completedProcesses
                    If p.HasExited Then
                        processesCompleted += 1
                        ' Leaving the loops right after Remove keeps the For Each from continuing
                        ' over the changed list.
                        completedProcesses.Remove(p)
                        Exit Do
                    End If
                Next p
            Loop

        Loop

        ' Once nothing is left to start, waits for the processes still running.
        For Each p As Process In completedProcesses
            p.WaitForExit()
            processesCompleted += 1
        Next p

    End Sub

    ''' <summary>
    ''' Prints the project behind each numeric id in a worker's arguments. For " C 0 12 34", the
    ''' empty first part and C are skipped, 0 is ignored, and 12 and 34 print their stored name, or
    ''' the bare id when the name map lacks it.
    ''' </summary>
    Private Sub PrintProjectsInProcess(ByVal p As Process)
        Dim projectIds() As String = Split(p.StartInfo.Arguments, " ")

        For Each projectId As String In projectIds
            If IsNumeric(projectId) Then
                Dim id As Integer = 0

                If Integer.TryParse(projectId, id) Then
                    If id <> 0 AndAlso vbProjectNames.ContainsKey(id) Then
                        Dim projectName As String = vbProjectNames(id)

                        Console.WriteLine("Converting project " & projectName)
                    ElseIf id <> 0 Then
                        Console.WriteLine("Converting project id " & id)
                    End If
                End If
            End If
        Next projectId
    End Sub

    ''' <summary>
    ''' Returns the trimmed text after the first colon: "/O:d:\code\cs" gives "d:\code\cs" and "/L:"
    ''' gives an empty string. Without a colon the whole argument comes back, so "/Gname" yields
    ''' "/Gname".
    ''' </summary>
    Private Function GetArgValue(ByVal arg As String) As String
        Try
            Dim i As Integer = InStr(arg, ":")

            If i = 0 Then Return arg
            If i = Len(arg) Then Return ""

            Return Trim(Mid(arg, i + 1))

        Catch ex As Exception
            HandleException(ex)
            Return arg
        End Try
    End Function

    ''' <summary>
    ''' End stops the process at once, skipping any code after the call.
    ''' </summary>
    Private Sub EndProgram()
        End
    End Sub

    ''' <summary>
    ''' Printed first in Main, before any argument is read, so it appears even for /? and for
    ''' argument errors.
    ''' </summary>
    Private Sub PrintHeader()
        Console.WriteLine("LorneRex VB.Net to C# Converter, Version " & ProgramVersion & vbNewLine _
              & "Copyright 2014.  All Rights Reserved.  " & vbNewLine _
              & "Use /? to display command line options" & vbNewLine)

    End Sub

    ''' <summary>
    ''' Shown when /? is given or when arguments fail parsing or validation; the switches themselves
    ''' are read in GetCommandLineArguments.
    ''' </summary>
    Private Sub PrintUsage()
        Console.WriteLine("Usage:  vbtocscmd.exe [/?] input [conversion options]  [output]" & vbNewLine & vbNewLine _
                          & "input:  (multiple may be specified)" & vbNewLine _
                          & "Path\filename.vb" & vbNewLine _
                          & "Path\filename.vbproj" & vbNewLine _
                          & "Path\filename.sln" & vbNewLine _
                          & "/S search subdirectories if wildcard is specified in path names above" & vbNewLine _
                          & "/G: groupName – convert project group. " & vbNewLine _
                          & "/L:""vb line"" (output to stdout)" & vbNewLine & vbNewLine _
                          & "Conversion options:" & vbNewLine & vbNewLine _
                          & "/V:2003|2005|2008|2010|2012|2013|2015|2017 – VB version to use when converting. Default is highest supported for .vb files and single line conversions and auto-detect for project conversions." & vbNewLine _
                          & "/P:integer – number of parallel processes to use when converting multiple projects.  " & vbNewLine & vbNewLine _
                          & "Output:" & vbNewLine _
                          & "-O:outputDirectory - Used for .vb file conversions, not projects, solutions, or groups, which use the target directory options in main program. " & vbNewLine & vbNewLine _
                          & "Examples:" & vbNewLine _
                          & "vbtocscmd.exe  d:\code\test.vbproj (convert one project to default target directory, auto-detect version number)" & vbNewLine & vbNewLine _
                          & "vbtocscmd.exe d:\code\*.vbproj /S /P:8 (convert all projects in folder and subfolders using 8 parallel processes)" & vbNewLine & vbNewLine _
                          & "vbtocscmd.exe d:\code\*.vb   (convert all .vb files in folder and subfolders)" & vbNewLine & vbNewLine _
                          & "vbtocscmd.exe d:\code\test.vb /O:""d:\code\cs"" /V:2008 (convert d:\code\test.vb to d:\code\cs\test.cs using the VB2008 version)." & vbNewLine)
    End Sub


End Module
End Namespace
