' Runs a queue of prepared processes, each building or converting one project, with at most eight
' running at once, and tallies their outcomes on the form. The caller fills ProcessList before the
' form is shown. The first Activated event drains that list through GetNextProcess, which holds
' back any project whose solution shares a project with a running process. RemoveExitedProcesses
' polls the running set, reads each finished project's results file by the id parsed from its
' arguments, and records the outcome in CompilerResults. When everything has finished, the form
' stores ElapsedTime and closes itself, so callers read both shared values afterward.
#Region " Imports "

Option Explicit On 
Option Compare Binary
Option Strict On

Imports System.IO

#End Region

Public Class frmCompileProjects

    ''' <summary>
    ''' Shared so callers can read the outcomes by project id after the form closes. It is replaced
    ''' with an empty dictionary on the first activation, so results from an earlier run are
    ''' dropped.
    ''' </summary>
    Friend Shared CompilerResults As New Dictionary(Of Integer, CompileResult)
    ''' <summary>
    ''' Must be set before the form is activated, because the Activated handler reads Count without
    ''' a null check. Processes are removed from it as they are started.
    ''' </summary>
    Public ProcessList As List(Of Process)

    Public Sub New(Optional ByVal isInstantCSharpConversion As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call.
        Me.IsInstantCSharpConversion = isInstantCSharpConversion
        ' The Activated handler sets these same captions again on its first run.
        If Me.IsInstantCSharpConversion Then
            Text = "Converting with Instant C#"
            lblCompilingProjects.Text = "Converting Projects"
            llKill.Text = "Stop Converting"
        End If

    End Sub

    ''' <summary>
    ''' Formats ElapsedTime and rounds only the seconds part, which follows the last colon. For
    ''' example, "00:01:05.1234567" yields the seconds 5.1234567. FormatNumber with -1 uses the
    ''' regional default for decimals, giving 5.12 when that default is two. Because the value is
    ''' below 10 it is padded to "05.12", which produces "00:01:05.12".
    ''' </summary>
    Public Shared Function ElapsedTimeString() As String

        Dim result As String = ElapsedTime.ToString
        Dim arr() As String = Split(result, ":")
        arr(UBound(arr)) = FormatNumber(Double.Parse(arr(UBound(arr)), Globalization.CultureInfo.InvariantCulture), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        If CDbl(arr(UBound(arr))) < 10 Then
            arr(UBound(arr)) = "0" & arr(UBound(arr))
        End If
        result = String.Join(":", arr)
        Return result

    End Function

    Public IsInstantCSharpConversion As Boolean = False
    Private RunningProcesses As New List(Of Process)
    Private firstTime As Boolean = True
    ''' <summary>
    ''' This is the cap on simultaneous processes. Once this many are running, the main loop blocks
    ''' until at least one exits.
    ''' </summary>
    Private ParallelProcesses As Integer = 8
    ''' <summary>
    ''' Set when the form is constructed, so both the elapsed time and the remaining-time estimate
    ''' include any delay before activation.
    ''' </summary>
    Private StartTime As DateTime = Now
    ''' <summary>
    ''' Holds the project file names from each started process's solution, so later candidates can
    ''' be checked without reading that process's solution again.
    ''' </summary>
    Private RelatedProjects As New Dictionary(Of Process, List(Of String))
    Private TotalProjects As Integer
    Public Shared ElapsedTime As TimeSpan
    Private StopCompiling As Boolean = False
    ''' <summary>
    ''' Counts processes started so far, not processes finished. Timer1_Tick reads it for its
    ''' estimate.
    ''' </summary>
    Private i As Integer = 0

    Private Sub frmCompileProjects_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        Try
            If ProcessList.Count = 0 Then Exit Sub

            ' Activated fires again whenever the form regains focus, including during the DoEvents
            ' calls inside this loop. The flag makes sure the scheduling loop runs only once.
            If firstTime Then
                firstTime = False
                If IsInstantCSharpConversion Then
                    Text = "Converting with Instant C#"
                    lblCompilingProjects.Text = "Converting Projects"
                    llKill.Text = "Stop Converting"
                End If

                CompilerResults = New Dictionary(Of Integer, CompileResult)

                TotalProjects = ProcessList.Count
                With ProgressBar1
                    .Minimum = 0
                    .Maximum = TotalProjects
                    .Step = 1
                    .Value = 0
                End With

                ' Each pass either starts one process or, when every remaining project is blocked
                ' by a related running one, waits until something exits so that a blocked project
                ' can become eligible.
                While i < TotalProjects
                    If StopCompiling Then Exit While
                    Log(String.Format("Loop i = {0}, TotalProjects = {1}", i, TotalProjects))
                    Dim nextProcess As Process = GetNextProcess()

                    If nextProcess Is Nothing Then
                        Log("GetNextProcess returned nothing")
                        If StopCompiling Then Exit While
                        ' Inside this loop, Exit While leaves only the inner wait. The outer loop
                        ' then checks StopCompiling again at its top.
                        While Not RemoveExitedProcesses()
                            Application.DoEvents()
                            If StopCompiling Then Exit While
                            If RunningProcesses.Count = 0 Then
                                Exit While
                            End If
                        End While
                    Else
                        i += 1
                        Text = String.Format("Compiling {0} of {1} Projects", i, TotalProjects)
                        If IsInstantCSharpConversion Then Text = Replace(Text, "Compiling", "Converting")
                        ProgressBar1.PerformStep()
                        ProgressBar1.Refresh()
                        Me.Refresh()
                        Application.DoEvents()
                        ' Exited processes are collected both before and after the start, so the
                        ' counters and list box stay current even when no wait is needed.
                        RemoveExitedProcesses()

                        Log("Starting Process")
                        nextProcess.Start()
                        RunningProcesses.Add(nextProcess)

                        lstProjects.Items.Add(FileName(nextProcess))
                        RelatedProjects.Add(nextProcess, FindRelatedProjects(nextProcess))
                        ' Adding a process whose parsed id is already present throws. The outer
                        ' handler catches it, which ends scheduling for the remaining projects.
                        CompilerResults.Add(ProjectId(nextProcess), CompileResult.Not_Compiled)

                        RemoveExitedProcesses()

                        If RunningProcesses.Count >= ParallelProcesses Then
                            Log("Waiting for exited processes")
                            While Not RemoveExitedProcesses()
                                Application.DoEvents()
                                If StopCompiling Then Exit While
                                If RunningProcesses.Count = 0 Then
                                    Exit While
                                End If
                            End While
                        End If
                    End If
                End While

                Log("Final WaitForExit")
                ' After a stop request the remaining processes have already been killed, so the
                ' form does not block waiting on them.
                If Not StopCompiling Then
                    For Each p As Process In RunningProcesses
                        p.WaitForExit()
                    Next
                End If

                ' A last pass tallies the processes that finished during the final wait.
                RemoveExitedProcesses()

                ElapsedTime = Now.Subtract(StartTime)

                Me.Close()
            Else
                Log("Non-first Activated Event")
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the file names, without directories, of every project in the nearest solution above
    ''' this process's project. The project's own name is included. An empty list means no solution
    ''' was found or reading it failed.
    ''' </summary>
    Private Function FindRelatedProjects(ByVal p As Process) As List(Of String)
        Dim result As New List(Of String)
        Try
            Dim _projectFileName As String = FileName(p)
            Dim slnFileName As String = GetSolutionFileName(_projectFileName)
            If slnFileName = "" Then Return result

            Dim sf As New SolutionFile(slnFileName)
            For Each pd As ProjectDefinition In sf.ProjectDefinitions
                result.Add(FileNameWithoutDirectory(pd.ProjectFileName))
            Next
            Return result

        Catch ex As Exception
            HandleException(ex)
            Return result
        End Try
    End Function

    ''' <summary>
    ''' Walks up one directory at a time by cutting at the last backslash and returns the first .sln
    ''' that GetFiles reports. Errors for a single directory are swallowed so that the climb
    ''' continues. When no backslash remains, it returns "".
    ''' </summary>
    Private Function GetSolutionFileName(ByVal projectFileName As String) As String
        Try
            Dim dirName As String = IO.Path.GetDirectoryName(projectFileName)
            While True
                Try
                    Dim solutionFiles() As String = IO.Directory.GetFiles(dirName, "*.sln")
                    For Each solutionFileName As String In solutionFiles
                        Return solutionFileName
                    Next
                Catch
                End Try

                Dim i As Integer = dirName.LastIndexOf("\")
                If i = -1 Then Return ""
                dirName = dirName.Substring(0, i)
            End While
        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Scans in queue order and takes the first project not blocked by a running one. Removing the
    ''' item mid-loop is harmless because the function returns immediately.
    ''' </summary>
    Private Function GetNextProcess() As Process
        If ProcessList.Count = 0 Then Return Nothing
        For i As Integer = 0 To ProcessList.Count - 1
            Dim p As Process = ProcessList(i)
            If ProjectRelatedToRunningProcesses(p) Then Continue For
            ProcessList.Remove(p)
            Return p
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Two projects count as related when they share a solution. A candidate is blocked if any
    ''' project in its solution matches, case-insensitively, a running project's file name or any
    ''' name in that running project's solution list. The candidate's solution file is parsed again
    ''' on every call.
    ''' </summary>
    Private Function ProjectRelatedToRunningProcesses(ByVal p As Process) As Boolean

        For Each relatedProject As String In FindRelatedProjects(p)
            For Each p2 As Process In RunningProcesses
                If relatedProject.ToUpper = FileNameWithoutDirectory(FileName(p2)).ToUpper Then
                    Return True
                End If

                For Each relatedProject2 As String In RelatedProjects.Item(p2)
                    If relatedProject.ToUpper = relatedProject2.ToUpper Then
                        Return True
                    End If
                Next
            Next
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns True when at least one process was removed, or whenever a stop was requested. In the
    ''' stop case, all processes are killed but not tallied or removed. If an exception occurs, a
    ''' message box is shown and the function falls through to False.
    ''' </summary>
    Private Function RemoveExitedProcesses() As Boolean


        Try
            Dim result As Boolean = False
            Dim tempRunningProcesses As New List(Of Process)
            If StopCompiling Then
                For Each p As Process In RunningProcesses
                    Try
                        If Not p.HasExited Then p.Kill()
                    Catch
                    End Try
                Next
                Return True
            End If
            ' Exited processes are only collected here and removed in a second loop, because
            ' removing items from RunningProcesses while enumerating it would throw.
            For Each p As Process In RunningProcesses
                If StopCompiling Then
                    p.Kill()
                End If
                If p.HasExited Then
                    result = True
                    Log("Exited Process")
                    tempRunningProcesses.Add(p)
                End If
            Next

            For Each p As Process In tempRunningProcesses
                RunningProcesses.Remove(p)
                Log("Removed Process")
                lstProjects.Items.Remove(FileName(p))
                Dim compileresultsfilename As String = CompilerResultsFileName(ProjectId(p))
                Dim compileResult As CompileResult = CompileResultFromResultsFile(compileresultsfilename)
                If compileResult = CompileResult.Success Then
                    ' The counters live only in the label text, which is parsed back to an integer
                    ' on each increment.
                    lblSuccessful.Text = CStr(CInt(lblSuccessful.Text) + 1)
                    Log(String.Format("Compile Successful Project Id: {0}", ProjectId(p)))
                    CompilerResults.Item(ProjectId(p)) = CompileResult.Success
                ElseIf compileResult = CompileResult.Fail Then
                    lblFailed.Text = CStr(CInt(lblFailed.Text) + 1)
                    Log(String.Format("Compile Failed Project Id: {0}", ProjectId(p)))
                    CompilerResults.Item(ProjectId(p)) = CompileResult.Fail
                Else
                    lblNotCompiled.Text = CStr(CInt(lblNotCompiled.Text) + 1)
                    Log(String.Format("Compile Not Completed Project Id: {0}", ProjectId(p)))
                    CompilerResults.Item(ProjectId(p)) = CompileResult.Not_Compiled
                End If
                ' The results file is deleted once it has been read, so a later run with the same
                ' id cannot pick up a stale outcome.
                Try
                    If File.Exists(compileresultsfilename) Then
                        File.Delete(compileresultsfilename)
                    End If
                Catch ex As Exception
                    HandleException(ex)
                End Try
            Next

            If tempRunningProcesses.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' The estimate assumes every started project takes the same time. For example, 120 seconds
    ''' elapsed with 4 of 10 started gives 120 / 4 × 6 = 180 seconds, shown as "3 minutes left".
    ''' While i is 0 the division gives infinity and CInt throws. The empty handler swallows this,
    ''' so the label stays blank.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        Try
            Dim elapsed As TimeSpan = Now.Subtract(StartTime)
            Dim seconds As Integer = CInt(elapsed.TotalSeconds / i * (TotalProjects - i))
            Dim minutes As Integer = CInt(Math.Floor(seconds / 60))
            Dim hours As Integer = CInt(Math.Floor(minutes / 60))
            If minutes < 1 Then
                Me.lblTimeRemaining.Text = "Less than 1 minute left"
            ElseIf hours < 1 Then
                Me.lblTimeRemaining.Text = String.Format("{0} minutes left", minutes)
            Else
                Me.lblTimeRemaining.Text = String.Format("{0} hours, {1} minutes left", hours, minutes - 60 * hours)
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmCompileProjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTimeRemaining.Text = ""
    End Sub

    ''' <summary>
    ''' Takes the project path from the command-line arguments. In conversion mode, it is the text
    ''' inside the leading quotes: "C:\x\p.vbproj" gives Mid(…, 2, 13), which is C:\x\p.vbproj.
    ''' Otherwise, it is everything before "/build" with the quotes stripped and trimmed.
    ''' </summary>
    Private Function FileName(ByVal p As Process) As String
        Dim result As String = p.StartInfo.Arguments
        If IsInstantCSharpConversion Then
            result = Mid(result, 2, InStr(Mid(result, 2), """") - 1)
        Else
            result = Strings.Left(result, InStr(result, "/build") - 1)
            result = Replace(result, """", "").Trim
        End If
        Return result
    End Function

    ''' <summary>
    ''' In conversion mode, the id is the text between the last "compilerresults_" and the next dot,
    ''' so "compilerresults_42.txt" gives 42. Otherwise, ".txt" and the quotes are removed and the
    ''' text after the last underscore is used. If parsing fails, the function returns 0.
    ''' </summary>
    Private Function ProjectId(ByVal p As Process) As Integer
        Try
            Dim result As String = p.StartInfo.Arguments
            If IsInstantCSharpConversion Then
                Dim arr() As String = Split(result, "compilerresults_")
                result = arr(UBound(arr))
                Dim i As Int32 = InStr(result, ".")
                result = Strings.Left(result, i - 1)
            Else
                result = Replace(result, ".txt", "").Trim
                result = Replace(result, """", "").Trim
                Dim arr() As String = Split(result, "_")
                result = arr(UBound(arr))
            End If
            Return CInt(result)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Function

    Private Sub Log(ByVal msg As String)
    End Sub

    ''' <summary>
    ''' Only sets the flag. The scheduling and wait loops poll it between DoEvents calls, and
    ''' RemoveExitedProcesses then kills whatever is still running.
    ''' </summary>
    Private Sub llKill_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llKill.LinkClicked
        StopCompiling = True
        Application.DoEvents()

    End Sub
End Class
