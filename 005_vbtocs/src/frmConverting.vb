' Shows the progress and the outcome of converting one project, while a separate converter process
' does the work and reports back through custom window messages. On first activation the form
' starts the timer and the process. WndProc builds the process's strings one character at a time
' into cache fields, then passes them to ConversionEventHandler, which updates the counters, the
' progress bar, the status bar and the panels. The constructor stacks every result panel exactly
' over ConvertingPanel, so finishing means hiding that panel and showing another. CloseConverting
' either reloads an attached results form first or just closes, and an attached multiple-projects
' form is sent the project's final figures.
Partial Public Class frmConverting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Optional. When it is not Nothing, it is sent this project's figures through UpdateProject on
    ''' completion, on stop, and when a progress event sees a files value of 1.
    ''' </summary>
    Public frmMultipleProjects As frmMultipleProjects
    ''' <summary>
    ''' Optional. When it is set and the run was not marked canceled, CloseConverting reloads it
    ''' before closing. Load also checks it to choose the results button caption.
    ''' </summary>
    Public frmProjectConversionResults As frmProjectConversionResults

    ''' <summary>
    ''' Set on first activation. It is the base for both the elapsed-time display and the
    ''' remaining-time estimate.
    ''' </summary>
    Private converstionStartTime As DateTime
    Private numberOfVBErrors As Integer = 0
    ''' <summary>
    ''' Reset by ProjectFilesStarting and raised by ProjectFileComplete. FinalizationComplete uses
    ''' it to pick NoErrorsPanel (zero) or CompilerErrorsPanel.
    ''' </summary>
    Private numberOfTargetErrors As Integer = 0
    ''' <summary>
    ''' Row read from the database through ModOleDb.GetRow. It is read again at completion and on
    ''' stop, so the labels show the figures as they are at that moment.
    ''' </summary>
    Private projectStats As Hashtable
    ''' <summary>
    ''' Can be replaced mid-run by a VBTOCS_MSG_PROJECTID message. Later stats reads and
    ''' UpdateProject calls use the new value.
    ''' </summary>
    Private projectId As Integer
    ''' <summary>
    ''' Set only by UserInputEncountered. It stops CloseConverting from reloading the results form.
    ''' </summary>
    Private bConversionCanceled As Boolean = False
    Private version As VisualStudioVersionEnum
    ''' <summary>
    ''' Stays Nothing when StartConverterProcess returns no process. The stop link then does
    ''' nothing, and the completion events are raised directly instead.
    ''' </summary>
    Private _proc As Process
    ''' <summary>
    ''' True only while Load fills the options combo, so the fill does not count as a user choice
    ''' and nothing is saved.
    ''' </summary>
    Private bRecursiveEventDisable As Boolean
    ''' <summary>
    ''' Time of the last estimate refresh, used to run UpdateEstimatedTimeLeft at most once every
    ''' three seconds.
    ''' </summary>
    Private statusBarTimeDisplayTime As DateTime
    ''' <summary>
    ''' Activated fires every time the form regains focus. This flag limits start-up to the first
    ''' time.
    ''' </summary>
    Private bFirstTimeMessage As Boolean = True
    ''' <summary>
    ''' The cache fields are filled piece by piece in WndProc and read together when VBTOCS_MSG
    ''' arrives.
    ''' </summary>
    Private cacheMsg As String
    Private cacheConverstionEventType As ConversionEvent
    Private cacheProjName As String
    Private cacheLogicalName As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Called with the project to convert and the target version. Loads that project's stats row to
    ''' build the header text, then lays out the overlapping panels.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, ByVal version As VisualStudioVersionEnum)
        Me.New()
        Me.projectId = projectId
        Me.version = version
        Me.projectStats = ModOleDb.GetRow(StringResources.GetString(729944726), projectId)
        Me.Width = 470
        Me.Height = 360
        Me.lblConvertingProject.Text = "Converting " & Me.projectStats(StringResources.GetString(729944822)) & " to C#"
        modVbtocs.SetFontBold(Me.lblConvertingProject)
        modVbtocs.SetFontBold(Me.TotalTargetLinesLabel)
        modVbtocs.SetFontBold(Me.TargetLinesInErrorLabel)
        modVbtocs.SetFontBold(Me.ProjectBeingConvertedLabel)
        modVbtocs.SetFontBold(Me.CongratulationsLabel)
        modVbtocs.SetFontBold(Me.CongratulationsMessageLabel)
        modVbtocs.SetFontBold(Me.TargetCompilerErrorsLabel)

        ' Each result panel copies ConvertingPanel's parent, dock and bounds. All the panels then
        ' sit in the same place, and only their Visible flags decide which one shows.
        Me.CompilerErrorsPanel.Parent = Me.ConvertingPanel.Parent
        Me.CompilerErrorsPanel.Dock = Me.ConvertingPanel.Dock
        Me.CompilerErrorsPanel.Left = Me.ConvertingPanel.Left
        Me.CompilerErrorsPanel.Top = Me.ConvertingPanel.Top
        Me.CompilerErrorsPanel.Width = Me.ConvertingPanel.Width
        Me.CompilerErrorsPanel.Height = Me.ConvertingPanel.Height

        Me.NoErrorsPanel.Parent = Me.ConvertingPanel.Parent
        Me.NoErrorsPanel.Dock = Me.ConvertingPanel.Dock
        Me.NoErrorsPanel.Left = Me.ConvertingPanel.Left
        Me.NoErrorsPanel.Top = Me.ConvertingPanel.Top
        Me.NoErrorsPanel.Width = Me.ConvertingPanel.Width
        Me.NoErrorsPanel.Height = Me.ConvertingPanel.Height

        Me.TrialLimitPanel.Parent = Me.ConvertingPanel.Parent
        Me.TrialLimitPanel.Dock = Me.ConvertingPanel.Dock
        Me.TrialLimitPanel.Left = Me.ConvertingPanel.Left
        Me.TrialLimitPanel.Top = Me.ConvertingPanel.Top
        Me.TrialLimitPanel.Width = Me.ConvertingPanel.Width
        Me.TrialLimitPanel.Height = Me.ConvertingPanel.Height

        Me.StoppedPanel.Parent = Me.ConvertingPanel.Parent
        Me.StoppedPanel.Dock = Me.ConvertingPanel.Dock
        Me.StoppedPanel.Left = Me.ConvertingPanel.Left
        Me.StoppedPanel.Top = Me.ConvertingPanel.Top
        Me.StoppedPanel.Width = Me.ConvertingPanel.Width
        Me.StoppedPanel.Height = Me.ConvertingPanel.Height


        ' These three start hidden, which leaves ConvertingPanel showing until an outcome is
        ' known.
        Me.NoErrorsPanel.Visible = False
        Me.CompilerErrorsPanel.Visible = False
        Me.TrialLimitPanel.Visible = False
        Me.CompilerErrorsPanel.BackColor = modVbtocs.NAV_COLOR
        Me.NoErrorsPanel.BackColor = modVbtocs.NAV_COLOR
        Me.ConvertingPanel.BackColor = modVbtocs.NAV_COLOR
    End Sub

    Private Sub SetStatusBarMessage(ByVal msg As String)
        Me.StatusTextPanel.Text = msg
    End Sub

    ''' <summary>
    ''' Builds "mm:ss" with zero padding, e.g. 3 minutes 7 seconds gives "03:07". Minutes and
    ''' Seconds are TimeSpan components, so hours are left out: 1:02:05 shows as "02:05".
    ''' </summary>
    Private Function GetElapsedConversionTime() As String
        Dim span As System.TimeSpan = Now.Subtract(Me.converstionStartTime)
        Dim strDisplay As String = String.Empty
        If span.Minutes < 10 Then
            strDisplay = strDisplay & "0"
        End If
        strDisplay = strDisplay & span.Minutes.ToString & ":"
        If span.Seconds < 10 Then
            strDisplay = strDisplay & "0"
        End If
        strDisplay = strDisplay & span.Seconds.ToString
        Return strDisplay
    End Function

    Private Sub UpdateStatusBarTime()
        Me.TimeStatusPanel.Text = GetElapsedConversionTime()
        ' DoEvents lets the form repaint and handle its pending messages in the middle of an
        ' update.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Estimates the time left by linear extrapolation from the progress bar value. It does nothing
    ''' if it ran less than three seconds ago, and clears the label while progress is zero, which
    ''' also avoids a division by zero.
    ''' </summary>
    Private Sub UpdateEstimatedTimeLeft()
        If DateDiff(DateInterval.Second, statusBarTimeDisplayTime, Now) < 3 Then
            Exit Sub
        End If
        statusBarTimeDisplayTime = Now
        Dim percentComplete As Integer = Me.ConversionProgress.Value
        If percentComplete = 0 Then
            Me.TimeLeftLabel.Text = String.Empty
            Me.TimeLeftLabel.Refresh()
            Exit Sub
        End If
        ' The remaining ticks are elapsed × (100 − p) / p. Example: at 25% after 2 minutes, 2 × 75
        ' / 25 gives 6 minutes.
        Dim pctTickLeft As Double = ((100 - percentComplete) * Now.Subtract(Me.converstionStartTime).Ticks) / percentComplete
        Dim spanRemaining As New System.TimeSpan(CLng(pctTickLeft))
        ' Only the Minutes component is checked, so any estimate under two minutes shows "One min
        ' remaining", e.g. 1 minute 59 seconds has Minutes = 1.
        If spanRemaining.Minutes > 1 Then
            Me.TimeLeftLabel.Text = CStr(spanRemaining.Minutes) & " mins remaining"
        Else
            Me.TimeLeftLabel.Text = "One min remaining"
        End If
        Me.TimeLeftLabel.Refresh()
    End Sub

    ''' <summary>
    ''' Single dispatcher for converter events. WndProc calls it with the cached project name,
    ''' logical name and message, and DisplayChangesDuringConversion calls it directly when no
    ''' process was started.
    ''' </summary>
    Public Sub ConversionEventHandler(ByVal eventtype As ConversionEvent, ByVal obj1 As Object, ByVal obj2 As Object, ByVal msg As String)
        Try
            ' Runs before the Select so that any event, not only progress events, can refresh the
            ' throttled estimate.
            UpdateEstimatedTimeLeft()

            Select Case eventtype
                Case ConversionEvent.FinalizationComplete
                    Me.Close()
                Case ConversionEvent.ProjectFileStatusChanged
                    Me.ConvertingStatusPanel.Text = msg
                Case ConversionEvent.ProjectFilesStarting
                    Me.numberOfTargetErrors = 0
                Case ConversionEvent.ProjectFilesComplete
                Case ConversionEvent.ProjectFileComplete
                    Me.numberOfTargetErrors = Me.numberOfTargetErrors + 1
                ' FinalizationComplete may have shown an error panel, so both error panels are
                ' hidden again and TrialLimitPanel is shown instead. Marking the run canceled
                ' keeps CloseConverting from reloading results.
                Case ConversionEvent.UserInputEncountered
                    Me.bConversionCanceled = True
                    FinalizationComplete()
                    Me.CompilerErrorsPanel.Visible = False
                    Me.NoErrorsPanel.Visible = False
                    Me.TrialLimitPanel.Visible = True
                    SetStatusBarMessage("Project Conversion Complete")
                    modVbtocs.MouseNormal()
                Case ConversionEvent.MsgBoxEncountered
                    Me.numberOfVBErrors = Me.numberOfVBErrors + 1
                    Me.lblConversionNotes.Text = CStr(Me.numberOfVBErrors)
                Case ConversionEvent.ApplicationException
                ' Completion path. It re-reads the stats row for the final line counts and
                ' accuracy, and sets progress to 100, which progress events never reach because
                ' they stop at 99. It then shrinks the converting status panel so StatusTextPanel
                ' fills the bar, and lets FinalizationComplete choose the panel.
                Case ConversionEvent.FoundKeyErrorCount
                    Me.CompilerErrorsLabel.Text = CStr(Me.numberOfTargetErrors)
                    Me.lblConversionNotes.Text = CStr(Me.numberOfVBErrors)
                    Me.projectStats = ModOleDb.GetRow(StringResources.GetString(729944726), Me.projectId)
                    Me.VbLinesLabel.Text = CStr(Me.projectStats(StringResources.GetString(729965982)))
                    Me.CsLinesLabel.Text = CStr(Me.projectStats(StringResources.GetString(729966050)))
                    Me.CsLinesInErrorLabel.Text = CStr(Me.projectStats(StringResources.GetString(729966070)))
                    Me.PercentAccurateLabel.Text = FormatPercent(Me.projectStats(StringResources.GetString(729966041)), 2)
                    Me.ConversionProgress.Value = 100
                    Me.ConvertingStatusPanel.AutoSize = StatusBarPanelAutoSize.None
                    Me.ConvertingStatusPanel.Text = String.Empty
                    Me.ConvertingStatusPanel.Icon = Nothing
                    Me.ConvertingStatusPanel.Width = Me.ConvertingStatusPanel.MinWidth
                    Me.StatusTextPanel.Width = 200
                    Me.StatusTextPanel.AutoSize = StatusBarPanelAutoSize.Spring
                    FinalizationComplete()

                    SetStatusBarMessage("APIPleaseWaitMessage Complete")
                    If Me.frmMultipleProjects IsNot Nothing Then
                        Dim dclim As Integer = CInt(Me.projectStats(StringResources.GetString(729965873)))
                        Me.frmMultipleProjects.UpdateProject(Me.projectId, ModCommon.VisualStudioVersionToString(CType(dclim, VisualStudioVersionEnum)), CInt(Me.projectStats(StringResources.GetString(729965982))), CInt(Me.projectStats(StringResources.GetString(729966050))), ModDatabaseCommon.GetNbrProblemsForProject(Me.projectId), Me.numberOfVBErrors, Me.numberOfTargetErrors, CDbl(Me.projectStats(StringResources.GetString(729966041))), CDbl(Me.projectStats(StringResources.GetString(729954466))))
                    End If
                    Me.StopConvertingLink.Visible = False
                    ' When the saved after-converting action is automatic, the form closes at once
                    ' through CloseConverting, with no click on the results button.
                    If ApplicationSettings.AfterConvertingAction = ConfigWriter.Automatic Then
                        CloseConverting()
                    End If
                ' obj1 is read as a project id, and one column of that project's row is checked.
                ' Only when it equals 1 are the figures pushed to the multiple-projects form and
                ' the form closed. Any other value changes nothing.
                Case ConversionEvent.ProjectFilesProgressChanged
                    Dim files As Integer = CInt(CType(ModDatabaseCommon.GetProjectRow(CInt(obj1)), DataRow)(StringResources.GetString(729971201)))
                    If files = 1 Then
                        If Me.frmMultipleProjects IsNot Nothing Then
                            Me.projectStats = ModOleDb.GetRow(StringResources.GetString(729944726), Me.projectId)
                            Dim dclim As Integer = CInt(Me.projectStats(StringResources.GetString(729965873)))
                            Me.frmMultipleProjects.UpdateProject(Me.projectId, ModCommon.VisualStudioVersionToString(CType(dclim, VisualStudioVersionEnum)), CInt(Me.projectStats(StringResources.GetString(729965982))), CInt(Me.projectStats(StringResources.GetString(729966050))), ModDatabaseCommon.GetNbrProblemsForProject(Me.projectId), Me.numberOfVBErrors, Me.numberOfTargetErrors, CDbl(Me.projectStats(StringResources.GetString(729966041))), CDbl(Me.projectStats(StringResources.GetString(729954466))))
                        End If
                        CloseConverting()
                    End If
                Case ConversionEvent.ConversionProgress
                    ' obj1 is a fraction. 0.456 × 100 = 45.6, and CInt rounds that to 46. Values
                    ' of 1 or more are held at 99 so the bar reaches 100 only on
                    ' FoundKeyErrorCount.
                    Dim pctComplete As Integer = CInt(CDbl(obj1) * 100)
                    If pctComplete > 99 Then
                        pctComplete = 99
                    End If
                    ' The bar, the elapsed time and the status text are updated only when the
                    ' whole percentage changes, which avoids a repaint and DoEvents for every
                    ' small fraction.
                    If Me.ConversionProgress.Value <> pctComplete Then
                        Me.ConversionProgress.Value = pctComplete
                        UpdateStatusBarTime()
                        SetStatusBarMessage(CStr(pctComplete) & "% Converting Project")
                    End If
                    Exit Sub

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared ending for completion and UserInputEncountered. It stops the timer, hides the
    ''' progress bar and ConvertingPanel, and shows the results button and the options combo in
    ''' their place. It then picks the outcome panel from numberOfTargetErrors.
    ''' </summary>
    Private Sub FinalizationComplete()
        Me.Timer1.Enabled = False
        Me.ConvertingPanel.Visible = False
        Me.btnViewResults.Visible = True
        Me.btnViewResults.Enabled = True
        Me.AfterConvertingOptions.Enabled = True
        Me.AfterConvertingOptions.Visible = True
        Me.ConversionProgress.Visible = False
        If Me.numberOfTargetErrors = 0 Then
            Me.NoErrorsPanel.Visible = True
        Else
            Me.CompilerErrorsPanel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Ticks only between first activation and finalization or stop, refreshing the elapsed time.
    ''' </summary>
    Private Sub frmConverting_Thread(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateStatusBarTime()
    End Sub

    Private Sub frmConverting_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not Me.bFirstTimeMessage Then
            Exit Sub
        End If
        Me.bFirstTimeMessage = False
        modVbtocs.MouseBusy()
        ' The start time is taken before the converter is launched, so the elapsed time includes
        ' process start-up.
        Me.converstionStartTime = Now
        Me.Timer1.Enabled = True
        Me.VbLinesLabel.Text = CStr(Me.projectStats(StringResources.GetString(729965982)))
        DisplayChangesDuringConversion()
        modVbtocs.MouseNormal()
    End Sub

    ''' <summary>
    ''' Launches the converter for this project, passing the window handle as an Int32, which links
    ''' it to the custom messages WndProc handles.
    ''' </summary>
    Private Sub DisplayChangesDuringConversion()
        Dim context As ProblemTypes = Nothing
        Try
            SentMessageTarget.Attach(Me.Handle)
            Me._proc = modVbtocs.StartConverterProcess(Me.projectId, Me.Handle.ToInt32(), Me.version, StringResources.GetString(729965846), context)
            ' When no process came back, the two events are raised at once: progress with whatever
            ' is in context as obj1, then FoundKeyErrorCount. The form goes straight to its
            ' completed layout.
            If Me._proc Is Nothing Then
                ConversionEventHandler(ConversionEvent.ProjectFilesProgressChanged, context, Nothing, String.Empty)
                ConversionEventHandler(ConversionEvent.FoundKeyErrorCount, Nothing, Nothing, String.Empty)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim newProjectId, fileStatus, fileStarted, fileCompleted As Integer
        Try
            ' The conversion process reports back through custom window messages. The name,
            ' logical name and message strings arrive one character per message, each reset by its
            ' own message. The event type arrives as a separate value. Message VBTOCS_MSG then
            ' dispatches the cached values, so every string must be complete before it arrives.
            Select Case m.Msg
                ' The trigger: the cached event type and the three strings are handed to
                ' ConversionEventHandler as one event.
                Case VBTOCS_MSG
                    ConversionEventHandler(Me.cacheConverstionEventType, Me.cacheProjName, Me.cacheLogicalName, Me.cacheMsg)
                Case VBTOCS_MSG_START_OBJ1
                    Me.cacheProjName = String.Empty
                Case VBTOCS_MSG_OBJ1
                    ' Each OBJ1 message carries one character code, taken from LParam and
                    ' appended. START_OBJ1 followed by three such messages gives a three-character
                    ' name.
                    Me.cacheProjName &= Chr(modVbtocs.ExtractParamDataFromMessage(m.LParam.ToInt32()))
                Case VBTOCS_MSG_START_OBJ2
                    Me.cacheLogicalName = String.Empty
                Case VBTOCS_MSG_OBJ2
                    Me.cacheLogicalName &= Chr(modVbtocs.ExtractParamDataFromMessage(m.LParam.ToInt32()))
                Case VBTOCS_MSG_START_MSG
                    Me.cacheMsg = String.Empty
                Case VBTOCS_MSG_MSG
                    Me.cacheMsg &= Chr(modVbtocs.ExtractParamDataFromMessage(m.LParam.ToInt32()))
                Case VBTOCS_MSG_EVENT
                    ' The event type is encoded like the characters, so it goes through the same
                    ' extraction before being cast.
                    Me.cacheConverstionEventType = CType(modVbtocs.ExtractParamDataFromMessage(m.LParam.ToInt32()), ConversionEvent)
                Case VBTOCS_MSG_PROJECTID
                    ' Unlike the cached values, the project id is taken straight from LParam with
                    ' no extraction.
                    newProjectId = m.LParam.ToInt32()
                    Me.projectId = newProjectId
                Case VBTOCS_MSG_REQUEST_PRJID
                    fileStatus = m.LParam.ToInt32()
                    ' Answers the process's request by sending back the current projectId, keyed
                    ' by the LParam it supplied.
                    modVbtocs.ProvideProjectIdToProcess(fileStatus, Me.projectId)
                Case VBTOCS_MSG_EXECSQL
                    fileStarted = m.LParam.ToInt32()
                    ' The two SQL messages let the process have statements run on its behalf, each
                    ' request identified by its LParam.
                    modVbtocs.RemoteExecuteSql(fileStarted)
                Case VBTOCS_MSG_EXECSQL_RETURN_DATATABLE
                    fileCompleted = m.LParam.ToInt32()
                    modVbtocs.RemoteExecuteSqlReturnDataTable(fileCompleted)
                Case VBTOCS_MSG_GET_ASSEMBLY_ID
                    modVbtocs.ProvideRequestedAssemblyId(m.LParam.ToInt32())
            End Select
            ' Every message, custom or not, still goes to the base WndProc, so normal window
            ' handling goes on.
            MyBase.WndProc(m)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub btnViewResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewResults.Click
        CloseConverting()
    End Sub

    ''' <summary>
    ''' Single exit used by the results button, the automatic after-converting action, the
    ''' single-file progress case and the stop path. Reloading an attached results form comes before
    ''' Close.
    ''' </summary>
    Private Sub CloseConverting()
        Try
            modVbtocs.MouseBusy()

            If Me.frmProjectConversionResults IsNot Nothing AndAlso Me.bConversionCanceled = False Then
                With Me.frmProjectConversionResults
                    ' Loading is set before the five reload calls and cleared after them, with the
                    ' calls run in this fixed order.
                    .Loading = True
                    .LoadProjectData()
                    .LoadFiles()
                    .LoadProblems()
                    .ReloadCurrentCodeFiles()
                    .ConfigureInitialViewNotes()
                    .Loading = False
                End With
            End If
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        Finally
            ' MouseNormal in Finally matches the MouseBusy above, even if a reload or Close throws.
            modVbtocs.MouseNormal()

        End Try
    End Sub


    Private Sub StopConvertingLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles StopConvertingLink.LinkClicked
        ' The No button is the default, so pressing Enter keeps the conversion running.
        If MessageBox.Show("Are you sure you want to stop the conversion?", "Conversion will stop", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Hidden before the kill so the link cannot start a second stop.
        Me.StopConvertingLink.Visible = False
        If Me._proc IsNot Nothing Then
            Try
                If _proc IsNot Nothing Then
                    Try
                        _proc.Kill()
                    Catch exproc As InvalidOperationException
                        MsgBox("InvalidOperationException in frmConverting.", MsgBoxStyle.Information, "Stopping")
                        Exit Sub
                    Catch exproc As Exception
                        HandleException(exproc)
                    End Try
                End If
                ' Repeats the completion display with the partial figures now in the database, but
                ' shows StoppedPanel instead of an outcome panel. bConversionCanceled is left
                ' unchanged, so closing still reloads an attached results form.
                Me.btnViewResults.Text = "Close"
                SetStatusBarMessage("Conversion canceled")
                Me.CompilerErrorsLabel.Text = CStr(Me.numberOfTargetErrors)
                Me.lblConversionNotes.Text = CStr(Me.numberOfVBErrors)
                Me.projectStats = ModOleDb.GetRow(StringResources.GetString(729944726), Me.projectId)
                Me.VbLinesLabel.Text = CStr(Me.projectStats(StringResources.GetString(729965982)))
                Me.CsLinesLabel.Text = CStr(Me.projectStats(StringResources.GetString(729966050)))
                Me.CsLinesInErrorLabel.Text = CStr(Me.projectStats(StringResources.GetString(729966070)))
                Me.PercentAccurateLabel.Text = FormatPercent(Me.projectStats(StringResources.GetString(729966041)), 2)
                Me.ConvertingStatusPanel.AutoSize = StatusBarPanelAutoSize.None
                Me.ConvertingStatusPanel.Text = String.Empty
                Me.ConvertingStatusPanel.Icon = Nothing
                Me.ConvertingStatusPanel.Width = Me.ConvertingStatusPanel.MinWidth
                Me.StatusTextPanel.Width = 200
                Me.StatusTextPanel.AutoSize = StatusBarPanelAutoSize.Spring
                Me.Timer1.Enabled = False
                Me.ConvertingPanel.Visible = False
                Me.btnViewResults.Visible = True
                Me.btnViewResults.Enabled = True
                Me.ConversionProgress.Visible = False
                Me.StoppedPanel.Visible = True
                If Me.frmMultipleProjects IsNot Nothing Then
                    Dim dclim As Integer = CInt(Me.projectStats(StringResources.GetString(729965873)))
                    Me.frmMultipleProjects.UpdateProject(Me.projectId, ModCommon.VisualStudioVersionToString(CType(dclim, VisualStudioVersionEnum)), CInt(Me.projectStats(StringResources.GetString(729965982))), CInt(Me.projectStats(StringResources.GetString(729966050))), ModDatabaseCommon.GetNbrProblemsForProject(Me.projectId), Me.numberOfVBErrors, Me.numberOfTargetErrors, CDbl(Me.projectStats(StringResources.GetString(729966041))), CDbl(Me.projectStats(StringResources.GetString(729954466))))
                End If
                If ApplicationSettings.AfterConvertingAction = ConfigWriter.Automatic Then
                    CloseConverting()
                End If
            Catch ex As Exception
                HandleException(ex)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sets the button caption, fills the after-converting combo from settings, and spaces the
    ''' lower controls to fit the client height.
    ''' </summary>
    Private Sub frmConverting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bRecursiveEventDisable = True
            If Me.frmProjectConversionResults Is Nothing Then
                Me.btnViewResults.Text = "&Cancel"
            Else
                Me.btnViewResults.Text = "Show Results..."
            End If
            modVbtocs.LoadComboBox(Me.AfterConvertingOptions, ApplicationSettings.AfterConvertingOptions)
            modVbtocs.LoadComboBox(Me.AfterConvertingOptions, ApplicationSettings.AfterConvertingOptions)
            ' The first item is shown as "Nothing", and a saved value of "None" is displayed under
            ' that label.
            Me.AfterConvertingOptions.Items(0) = "Nothing"
            Dim strDefaultCommand As String = ApplicationSettings.GetAfterConvertingOption()
            If strDefaultCommand = "None" Then
                Me.AfterConvertingOptions.Text = "Nothing"
            Else
                Me.AfterConvertingOptions.Text = strDefaultCommand
            End If
            bRecursiveEventDisable = False
            ' The space below PercentAccuratePromptLabel, minus the button, progress bar and
            ' status bar heights, is split into three equal gaps. Example: height 330, label top
            ' 150, height 20, button 30, bar 20, status 20 gives (330 − 20 − 150 − 30 − 20 − 20) /
            ' 3 = 30.
            Dim n As Integer = CInt((Me.ClientSize.Height - Me.PercentAccuratePromptLabel.Height - Me.PercentAccuratePromptLabel.Top - Me.btnViewResults.Height - Me.ConversionProgress.Height - Me.MainStatusBar.Height) / 3)
            Me.btnViewResults.Top = Me.PercentAccuratePromptLabel.Top + Me.PercentAccuratePromptLabel.Height + n
            ' With the example gap of 30, the button top is 150 + 20 + 30 = 200 and the progress
            ' bar top is 30 + 200 + 30 = 260.
            Me.ConversionProgress.Top = Me.btnViewResults.Height + Me.btnViewResults.Top + n
            Me.ConversionProgress.Width = btnViewResults.Width
            Me.ConversionProgress.Left = btnViewResults.Left
            ' The combo shares the progress bar's position. It is made visible only after
            ' FinalizationComplete hides the bar.
            Me.AfterConvertingOptions.Location = Me.ConversionProgress.Location
            ' Centres the image vertically in the header, then centres the title within the
            ' image's height.
            Me.HeaderImage.Top = CInt((Me.HeaderPanel.Height - Me.HeaderImage.Height) / 2)
            Me.lblConvertingProject.Top = CInt((Me.HeaderImage.Height - Me.lblConvertingProject.Height) / 2)
            AutosizeLabelVertically(Me.CongratulationsMessageLabel)
            AutosizeLabelVertically(Me.FixCompilerErrorsLabel)
            AutosizeLabelVertically(Me.ReviewConversionNotesLabel)
            AutosizeLabelVertically(Me.CongratulationsLabel)
            AutosizeLabelVertically(Me.ReviewConversionNotes2Label)
            AutosizeLabelVertically(Me.RuntimeBehaviourLabel)

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a label's height from FindLabelHeight, measured with a graphics object from this form,
    ''' so wrapped text is not cut off.
    ''' </summary>
    Private Sub AutosizeLabelVertically(ByVal lbl As Label)
        Dim g As Graphics = Me.CreateGraphics
        ' Adds one text line of the label's own font to the height returned by FindLabelHeight.
        lbl.Height = CInt(modVbtocs.FindLabelHeight(lbl) + 1 * g.MeasureString("This is a sample string.", lbl.Font).Height)
    End Sub


    ''' <summary>
    ''' Saves the chosen after-converting action right away, unless Load is filling the combo. The
    ''' "Do Nothing" text is stored under a resource string instead of as shown.
    ''' </summary>
    Private Sub AfterConvertingOptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfterConvertingOptions.SelectedIndexChanged
        Try
            If bRecursiveEventDisable = True Then
                Exit Sub
            End If
            Dim strControl As String = Me.AfterConvertingOptions.Text
            If strControl = "Do Nothing" Then
                strControl = StringResources.GetString(729965637)
            End If
            ApplicationSettings.SetAfterConvertingOption(strControl)
            ApplicationSettings.SaveSettings()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub PurchaseLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PurchaseLink.LinkClicked
        modVbtocs.BuyProgram()
    End Sub
End Class
