''' <summary>
''' Runs a batch of prepared processes, at most eight at once, and tallies each job's outcome from a
''' result file the job leaves behind. The Activated handler drives the whole batch on the first
''' activation. GetNextProcess picks the next pending job whose project files don't overlap any
''' running job, using getFilesInProcess and getVBProj. CheckForDoneProcesses reaps finished jobs,
''' bumps the counter labels and records outcomes in the shared OutcomesByProcessId.
''' PendingProcesses must be set before the form is activated. The cancel link sets a flag that
''' every loop checks, and when the batch ends the shared ElapsedTime is set and the form closes.
''' </summary>
Public Class CompileProgressForm
    ''' <summary>
    ''' The legacy flag changes the captions and also how GetProcessFilePath and GetCodeIndex parse
    ''' each job's arguments.
    ''' </summary>
    Public Sub New(Optional ByVal legacyFormat As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        IsLegacyFormat = legacyFormat
        If IsLegacyFormat Then
            Me.Text = "Registering Sccp Libraries..."
            lblCompilingProjects.Text = "Registering Dlls:"
            llKill.Text = "Cancel Registration"
        End If

    End Sub
    ''' <summary>
    ''' Set by the caller and consumed as the batch runs: GetNextProcess removes each job as it is
    ''' chosen, so a full run leaves it empty.
    ''' </summary>
    Public PendingProcesses As List(Of Process)
    Public IsLegacyFormat As Boolean = False
    ''' <summary>
    ''' Shared so the outcomes are still there after the form closes; it is replaced on each first
    ''' activation and keyed by the number GetCodeIndex parses from the arguments, not by an
    ''' operating-system process id.
    ''' </summary>
    Friend Shared OutcomesByProcessId As New Dictionary(Of Integer, CompileResult)
    Public Shared ElapsedTime As TimeSpan
#Region "Private Variables"
    Dim ProcessesStarted As New List(Of Process)
    ''' <summary>
    ''' FirstRun keeps the batch from starting again on later activations; MaxCompileItems caps how
    ''' many jobs run at once.
    ''' </summary>
    Dim FirstRun As Boolean = True, MaxCompileItems As Integer = 8
    ''' <summary>
    ''' Set when the form object is created, so the elapsed time and the estimates include any time
    ''' before the first activation.
    ''' </summary>
    Dim StartDate As Date = Now
    ''' <summary>
    ''' Entries stay after a job ends, but CouldBeDependencyRunning only looks up jobs still in
    ''' ProcessesStarted.
    ''' </summary>
    Dim filesInEachProcess As New Dictionary(Of Process, List(Of String))
    Dim processCount As Integer
    Dim Cancelled As Boolean = False
    Dim processIndex As Integer = 0
#End Region

    ''' <summary>
    ''' Pads the seconds part of ElapsedTime, e.g. "00:01:05.1234567" splits to a last part
    ''' "05.1234567", FormatNumber gives "5.12", which is below 10 and becomes "05.12", so the
    ''' result is "00:01:05.12".
    ''' </summary>
    Public Shared Function FormatElapsedTime() As String
        Dim timeSpanStr As String = ElapsedTime.ToString()
        Dim c As String() = Split(timeSpanStr, ":")
        c(UBound(c)) = FormatNumber(Double.Parse(c(UBound(c)), Globalization.CultureInfo.InvariantCulture))
        If (CDbl(c(UBound(c))) < 10) Then c(UBound(c)) = "0" & c(UBound(c))

        timeSpanStr = String.Join(":", c)
        FormatElapsedTime = timeSpanStr
    End Function
    Private Sub CompileProgressForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' With no pending jobs nothing starts and the form stays open.
            If PendingProcesses.Count = 0 Then Exit Sub
            If FirstRun Then
                FirstRun = False

                If IsLegacyFormat Then
                    Me.Text = "Registering Sccp Libraries..."
                    lblCompilingProjects.Text = "Registering Dlls:"
                    llKill.Text = "Cancel Registration"
                End If
                OutcomesByProcessId = New Dictionary(Of Integer, CompileResult)
                processCount = PendingProcesses.Count
                With Me.ProgressBar1
                    ' With Minimum and Value at 0, each started job steps the bar, and the value
                    ' stops at Maximum.
                    .Minimum = 0
                    .Maximum = processCount
                    .Step = 1
                    .Value = 0
                End With
                ' processIndex counts jobs started, so the loop ends once every pending job has
                ' started or on cancel.
                Do While processIndex < processCount
                    If Cancelled Then
                        Exit Do
                    End If
                    UpdateTimeRemaining(String.Format("Starting loop iteration {0} of {1}", processIndex, processCount))
                    Dim process1 As Process = GetNextProcess()
                    ' Nothing means each remaining job overlaps a running one; the loop waits
                    ' until a job ends or none are running, then tries again.
                    If process1 Is Nothing Then
                        UpdateTimeRemaining("No next process found to call")
                        If Cancelled Then Exit Do
                        Do Until CheckForDoneProcesses()
                            If Cancelled Then Exit Do
                            If ProcessesStarted.Count = 0 Then Exit Do
                        Loop
                    Else
                        processIndex += 1
                        Me.Text = String.Format("Compiling ({0} of {1})", processIndex, processCount)
                        If IsLegacyFormat Then
                            Me.Text = Replace(Me.Text, "Compiling", "Registering")
                        End If
                        ' DoEvents lets the cancel click be handled while this loop runs inside
                        ' the Activated handler.
                        ProgressBar1.PerformStep()
                        ProgressBar1.Refresh()
                        Me.Refresh()
                        Application.DoEvents()

                        ' Reaping before the start keeps ProcessesStarted and the counters
                        ' current.
                        CheckForDoneProcesses()


                        UpdateTimeRemaining("Starting procces")
                        process1.Start()
                        ProcessesStarted.Add(process1)

                        lstProjects.Items.Add(GetProcessFilePath(process1))

                        filesInEachProcess.Add(process1, getFilesInProcess(process1))

                        ' Preset to Not_Compiled, so a job that is never recorded as finished stays
                        ' not compiled. Add throws on a repeated code index, which ends the batch
                        ' through the outer Catch.
                        OutcomesByProcessId.Add(GetCodeIndex(process1), CompileResult.Not_Compiled)

                        CheckForDoneProcesses()

                        ' With MaxCompileItems at 8, the ninth job is not started until one of the
                        ' eight running jobs has exited.
                        If (ProcessesStarted.Count >= MaxCompileItems) Then
                            UpdateTimeRemaining("Reached max compile life. Waiting for process to end")
                            Do Until CheckForDoneProcesses()
                                If Cancelled Then Exit Do
                                If ProcessesStarted.Count = 0 Then Exit Do
                            Loop
                        End If
                    End If
                Loop

                UpdateTimeRemaining("Exited Compile Loop")
                If Not Cancelled Then
                    ' This wait blocks the form until every started job exits; on cancel it is
                    ' skipped and running jobs are left as they are.
                    For Each process1 As Process In ProcessesStarted
                        process1.WaitForExit()
                    Next
                End If 'cancelled.
                ' Records the outcomes of jobs that ended during the final wait.
                CheckForDoneProcesses()

                ' Set before Close so the total is readable once the form has closed.
                ElapsedTime = Now.Subtract(StartDate)
                Me.Close()
            Else
                UpdateTimeRemaining("Second Run detected, not compiling.")
            End If

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the bare file names of the project's SourceVbClass keys, or an empty list when no
    ''' project file is found or reading fails.
    ''' </summary>
    Function getFilesInProcess(ByVal myProcess As Process) As List(Of String)
        Dim files As New List(Of String)

        Try
            Dim fileName As String = GetProcessFilePath(myProcess)
            Dim tProject As ProjectFileReader
            Dim projectPath As String = getVBProj(fileName)
            If projectPath = String.Empty Then Return files
            tProject = New ProjectFileReader(projectPath)
            tProject.PopulateStructure()
            For Each item As String In tProject.SourceVbClass.Keys
                files.Add(FileNameWithoutDirectory(item))
            Next
            getFilesInProcess = files
        Catch ex As Exception
            HandleException(ex)
            Return files
        End Try

    End Function
    ''' <summary>
    ''' Walks up from the directory of the given path and returns the first *.vbproj there, e.g. for
    ''' C:\a\b\x.vb it checks C:\a\b, then C:\a, then C:, then returns an empty string.
    ''' </summary>
    Function getVBProj(ByVal directory1 As String) As String
        Dim projectDir As String
        Dim mProjects() As String
        Dim loc As Integer

        Try
            projectDir = IO.Path.GetDirectoryName(directory1)

            Do
                ' An unreadable directory is skipped and the search carries on one level up.
                Try
                    mProjects = IO.Directory.GetFiles(projectDir, "*.vbproj")
                    For Each mProject As String In mProjects
                        getVBProj = mProject
                        Exit Function
                    Next
                Catch ex As Exception

                End Try
                loc = projectDir.LastIndexOf("\")
                If loc = -1 Then getVBProj = String.Empty : Exit Function
                projectDir = projectDir.Substring(0, loc)

            Loop


        Catch ex As Exception
            HandleException(ex)
            getVBProj = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Takes the first job in list order with no overlap; removing inside the loop is safe only
    ''' because it returns at once.
    ''' </summary>
    Private Function GetNextProcess() As Process
        If PendingProcesses.Count = 0 Then Return Nothing
        For aIndex As Integer = 0 To PendingProcesses.Count - 1
            Dim myProcess As Process = PendingProcesses(aIndex)
            If Not CouldBeDependencyRunning(myProcess) Then
                PendingProcesses.Remove(myProcess)
                Return myProcess
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Case-insensitive: a job is held back if any file in its project matches a running job's own
    ''' file name or any file in that job's project. A job with no project file has an empty list
    ''' and is never held back.
    ''' </summary>
    Private Function CouldBeDependencyRunning(ByVal myProcess As Process) As Boolean
        For Each item As String In getFilesInProcess(myProcess)
            For Each process1 As Process In ProcessesStarted
                If item.ToUpper() = FileNameWithoutDirectory(GetProcessFilePath(process1)).ToUpper Then
                    Return True
                End If

                For Each filesInProcess As String In filesInEachProcess.Item(process1)
                    If item.ToUpper = filesInProcess.ToUpper Then
                        Return True
                    End If
                Next
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True when this call reaped at least one job; on an exception it shows the message
    ''' and returns the default False.
    ''' </summary>
    Private Function CheckForDoneProcesses() As Boolean

        Try
            Dim hasDone As Boolean = False
            Dim processToRemove As New List(Of Process)
            ' Once cancelled, every wait loop ends here, and running jobs keep their preset
            ' Not_Compiled.
            If Cancelled Then Return True

            ' Finished jobs are gathered first because ProcessesStarted can't change while it is
            ' enumerated.
            For Each process1 As Process In ProcessesStarted
                If Cancelled Then process1.Kill()
                If process1.HasExited Then
                    hasDone = True
                    UpdateTimeRemaining("Process ended")
                    processToRemove.Add(process1)
                End If
            Next
            For Each p As Process In processToRemove
                Dim iExitCode As CompileResult

                ProcessesStarted.Remove(p)
                UpdateTimeRemaining("Removed item")
                lstProjects.Items.Remove(GetProcessFilePath(p))
                Dim tInsNum As Integer = GetCodeIndex(p)
                Dim icodeResultFile As String = CompilerResultsFileName(tInsNum)
                ' The job's result file decides the count. Fail is counted under Failed;
                ' anything other than Success or Fail is counted under Not Compiled.
                iExitCode = CompileResultFromResultsFile(icodeResultFile)
                If iExitCode = CompileResult.Success Then
                    ' The counter labels hold integers as text, so CInt needs them to start as
                    ' numbers.
                    lblSuccessful.Text = CStr(CInt(lblSuccessful.Text) + 1)
                    UpdateTimeRemaining(String.Format("Changed Successful: {0}", GetCodeIndex(p)))
                    OutcomesByProcessId(GetCodeIndex(p)) = CompileResult.Success
                ElseIf iExitCode = CompileResult.Fail Then
                    lblFailed.Text = CStr(CInt(lblFailed.Text) + 1)
                    UpdateTimeRemaining(String.Format("Changed Failed: {0}", GetCodeIndex(p)))
                    OutcomesByProcessId(GetCodeIndex(p)) = CompileResult.Fail
                Else
                    lblNotCompiled.Text = CStr(CInt(lblNotCompiled.Text) + 1)
                    UpdateTimeRemaining(String.Format("Nothing Happenned: {0}", GetCodeIndex(p)))
                    OutcomesByProcessId(GetCodeIndex(p)) = CompileResult.Not_Compiled
                End If
                ' Deleting the read file keeps a later job with the same index from picking up
                ' this outcome.
                Try
                    If IO.File.Exists(icodeResultFile) Then IO.File.Delete(icodeResultFile)
                Catch ex As Exception
                    HandleException(ex)
                End Try
            Next
            If processToRemove.Count > 0 Then Return True
            Return False

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Remaining time is the elapsed seconds per started job times the jobs not yet started, e.g.
    ''' 120 s with 4 of 10 started gives 30 × 6 = 180 s, shown as 3 minute(s). Before any job
    ''' starts, the division by zero gives a value CInt can't convert, and the empty Catch leaves
    ''' the label unchanged.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim timeElapsed As TimeSpan = Now.Subtract(StartDate)
            Dim seconds As Integer = CInt(timeElapsed.TotalSeconds / processIndex * (processCount - processIndex))
            Dim minutes As Integer = CInt(Math.Floor(seconds / 60))
            Dim hours As Integer = CInt(Math.Floor(minutes / 60))
            If minutes < 1 Then
                Me.lblTimeRemaining.Text = "Almost there"
            ElseIf hours < 1 Then
                lblTimeRemaining.Text = String.Format("{0} minute(s)", minutes)
            Else
                ' E.g. 150 minutes shows as "2 hour(s) 30 minute(s)".
                Me.lblTimeRemaining.Text = String.Format("{0} hour(s) {1} minute(s)", hours, minutes - (60 * hours))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CompileProgressForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTimeRemaining.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Legacy arguments start with a quote and the path is the text up to the next quote, e.g.
    ''' "C:\x\a.dll" /s gives C:\x\a.dll. Otherwise the path is the trimmed text before the first
    ''' quote.
    ''' </summary>
    Private Function GetProcessFilePath(ByVal myProcess As Process) As String
        Dim ans As String
        ans = myProcess.StartInfo.Arguments
        If IsLegacyFormat Then
            Return Mid(ans, 2, InStr(Mid(ans, 2), """") - 1)
        Else
            Return Replace(Strings.Left(ans, InStr(ans, """") - 1), """", String.Empty).Trim()
        End If
    End Function

    ''' <summary>
    ''' Legacy takes the last path segment up to its first dot, e.g. "C:\x\12.dll" gives 12.
    ''' Otherwise every "lib" and quote is removed and the text after the last colon is used, e.g.
    ''' a.vb "lib:12" gives 12. On a parse failure it returns the default 0.
    ''' </summary>
    Private Function GetCodeIndex(ByVal myProcess As Process) As Integer
        Try
            Dim ans As String = myProcess.StartInfo.Arguments
            If IsLegacyFormat Then
                Dim pathParts As String() = Split(ans, "\")
                ans = pathParts(UBound(pathParts))

                Dim kind As Integer = InStr(ans, ".")
                ans = Strings.Left(ans, kind - 1)
            Else

                ans = Replace(ans, "lib", "").Trim()
                ans = Replace(ans, """", String.Empty).Trim()
                Dim parts() As String = Split(ans, ":")
                ans = parts(UBound(parts))
            End If
            Return CInt(ans)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Function

    ''' <summary>
    ''' The body is empty, so the status messages passed in are discarded.
    ''' </summary>
    Private Sub UpdateTimeRemaining(ByVal str As String)
    End Sub

    ''' <summary>
    ''' Sets only the flag; the loops stop at their next check, and jobs already running are not
    ''' stopped here.
    ''' </summary>
    Private Sub lblKill_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llKill.LinkClicked
        Cancelled = True
        Application.DoEvents()

    End Sub
End Class
