''' <summary>
''' Makes this computer a conversion client of the shared SQL Server database (Utility menu): it
''' keeps its converter executables up to date from the ClientPathToExecutable folder (when
''' ClientCopyExecutablesIfChanged is set), takes the projects the database assigns to this
''' computer (dbo.GetProjectIdsToConvert, as the command-line converter's bulk test does) and
''' converts them one at a time with the converter worker, which writes its results to that
''' database. With the Access database there is nothing to share, so the client does not start.
''' </summary>
Public Class frmConversionClient

    Private Const POLL_INTERVAL As Integer = 5000

    Private m_Worker As Process
    Private m_WorkerProjectId As Integer
    Private m_Queue As New Queue(Of KeyValuePair(Of Integer, VisualStudioVersionEnum))
    Private m_Converted As Integer

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmConversionClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtPathToExecutables.Text = ApplicationSettings.ClientPathToExecutable
            chkCopyExecutablesIfChanged.Checked = ApplicationSettings.ClientCopyExecutablesIfChanged
            lblComputer.Text = "This computer: " & Environment.MachineName
            btnStop.Enabled = False
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try
            ApplicationSettings.ClientPathToExecutable = txtPathToExecutables.Text.Trim
            ApplicationSettings.ClientCopyExecutablesIfChanged = chkCopyExecutablesIfChanged.Checked
            ApplicationSettings.SaveSettings()

            If Not ApplicationSettings.IsSqlServer Then
                MsgBox("The conversion client works with the shared SQL Server database only. Switch to SQL Server first (Utility menu).", MsgBoxStyle.Exclamation, "Conversion Client")
                Exit Sub
            End If

            btnStart.Enabled = False
            btnStop.Enabled = True
            Log("Started")
            tmrPoll.Interval = POLL_INTERVAL
            tmrPoll.Start()
            PollForWork()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopClient()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmConversionClient_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopClient()
    End Sub

    ''' <summary>
    ''' No new project is started; a conversion that is running finishes on its own.
    ''' </summary>
    Private Sub StopClient()
        Try
            If tmrPoll.Enabled Then
                tmrPoll.Stop()
                m_Queue.Clear()
                Log("Stopped")
            End If
            btnStart.Enabled = True
            btnStop.Enabled = False
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub tmrPoll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPoll.Tick
        PollForWork()
    End Sub

    ''' <summary>
    ''' Starts the next assigned project once the previous conversion has ended; when none is left,
    ''' refreshes the executables and asks the database for more.
    ''' </summary>
    Private Sub PollForWork()
        Try
            If m_Worker IsNot Nothing Then
                If Not m_Worker.HasExited Then Exit Sub
                m_Converted += 1
                Log("Project " & m_WorkerProjectId & " done")
                m_Worker = Nothing
            End If

            If m_Queue.Count = 0 Then
                If ApplicationSettings.ClientCopyExecutablesIfChanged Then CopyExecutablesIfChanged()
                For Each row As DataRow In ExecSqlReturnDataRows("EXEC dbo.GetProjectIdsToConvert ?", Environment.MachineName)
                    m_Queue.Enqueue(New KeyValuePair(Of Integer, VisualStudioVersionEnum)(GetInteger(row, 0), VisualStudioVersionFromString(modVbtocs.GetString(row, 1))))
                Next
            End If

            If m_Queue.Count = 0 Then
                lblStatus.Text = m_Converted & " projects converted; waiting for projects"
                Exit Sub
            End If

            Dim nextProject As KeyValuePair(Of Integer, VisualStudioVersionEnum) = m_Queue.Dequeue()
            Dim errKind As ProblemTypes
            ' Window handle 0: the worker reports to no window and writes its results to the
            ' database only.
            m_Worker = StartConverterProcess(nextProject.Key, 0, nextProject.Value, "C", errKind)
            If m_Worker Is Nothing Then
                Log("Project " & nextProject.Key & " not converted (" & errKind.ToString & ")")
            Else
                m_WorkerProjectId = nextProject.Key
                Log("Converting project " & nextProject.Key)
            End If
            lblStatus.Text = m_Converted & " projects converted; " & m_Queue.Count & " waiting"
        Catch ex As Exception
            StopClient()
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each converter executable and library of the shared folder that is missing here or
    ''' differs from the local copy in size or time.
    ''' </summary>
    Private Sub CopyExecutablesIfChanged()
        Dim copyFrom As String = ApplicationSettings.ClientPathToExecutable
        If copyFrom = "" OrElse Not IO.Directory.Exists(copyFrom) Then Exit Sub
        If String.Compare(IO.Path.GetFullPath(copyFrom).TrimEnd(IO.Path.DirectorySeparatorChar), IO.Path.GetFullPath(ApplicationStartupPath()).TrimEnd(IO.Path.DirectorySeparatorChar), True) = 0 Then Exit Sub

        Dim fileNames As New List(Of String)
        fileNames.AddRange(IO.Directory.GetFiles(copyFrom, "vbtocsexe*.exe"))
        fileNames.AddRange(IO.Directory.GetFiles(copyFrom, "vbtocsdll*.dll"))
        For Each fileFrom As String In fileNames
            Dim fileTo As String = ApplicationStartupPath() & IO.Path.GetFileName(fileFrom)
            If IO.File.Exists(fileTo) Then
                Dim fiFrom As New IO.FileInfo(fileFrom)
                Dim fiTo As New IO.FileInfo(fileTo)
                If fiFrom.Length = fiTo.Length AndAlso fiFrom.LastWriteTime = fiTo.LastWriteTime Then Continue For
            End If
            IO.File.Copy(fileFrom, fileTo, True)
            Log("Copied " & IO.Path.GetFileName(fileFrom))
        Next
    End Sub

    Private Sub Log(ByVal text As String)
        lstLog.Items.Add(Now.ToString("HH:mm:ss") & "  " & text)
        lstLog.TopIndex = lstLog.Items.Count - 1
    End Sub

End Class
