' Drives a batch conversion of several projects from a progress form: it groups the pending
' project ids by version, starts external converter processes up to the configured parallel limit,
' and updates counters, progress and time estimates as the converters report back. The converters
' talk to the form through window messages that WndProc decodes. A message is built up in
' _pendingMessages by key, one character at a time, and then passed to ConversionEventHandler.
' Every path that finishes a project compares the sum of the five outcome counters with
' _totalCount and calls ShowFinalState once they match. After that, _isFinished stops ResizeHeight
' from growing the form again.
Partial Public Class frmConvertingMultipleProjects
    Inherits Form

#Region "Private Variables"

#End Region


    'the following class-variable is used in WndProc

    Private Sub ResizeWidth(ByVal newWidth As Integer, ByVal growOnly As Boolean)
        ' When growOnly is True, a requested width that is not larger than the current one is
        ' ignored, so the form never shrinks. Otherwise the width is always applied.
        If (growOnly = True) Then
            If (newWidth <= Me.Width) Then
                Return
            End If
            Me.Width = newWidth
        Else
            Me.Width = newWidth
        End If
        ' ClientSize is read after the width change, so the progress bar and the list stretch to
        ' the new right edge with a 5 pixel margin.
        ConversionProgressBar.Width = Me.ClientSize.Width - ConversionProgressBar.Left - 5
        ProcessesListView.Width = Me.ClientSize.Width - ProcessesListView.Left - 5
        ' Pumps pending messages so the new layout is painted before control goes back to
        ' long-running work.
        Application.DoEvents()
    End Sub
    Private Sub ResizeHeight()
        ' ShowFinalState sets a shorter height that hides the process list, and this check keeps
        ' later list changes from growing the form back.
        If (_isFinished = True) Then
            Return
        End If
        ' The height is the bottom of the list plus the status bar, plus the border and caption
        ' size (outer height minus client height), plus a 10 pixel margin.
        Dim newHeight As Integer = ProcessesListView.Top + ProcessesListView.Height + StatusBar.Height + (Me.Height - Me.ClientSize.Height) + 10
        Me.Height = newHeight
        Application.DoEvents()
        Me.Refresh()
    End Sub
    Private Sub PrepareLayout()

        Try
            ' The trial rows are removed before ResizeListHeight is called and the table height is
            ' read, because the progress bar is placed from the table's final height.
            HideStartPanel()
            CompilerErrorsPanel.BackColor = modVbtocs.NAV_COLOR
            SuccessPanel.BackColor = modVbtocs.NAV_COLOR
            ConvertingPanel.BackColor = modVbtocs.NAV_COLOR
            Dim currentPadding As Padding
            currentPadding = SummaryTableLayoutPanel.Padding
            SummaryTableLayoutPanel.Padding = New Padding(currentPadding.Left, currentPadding.Top, SystemInformation.VerticalScrollBarWidth, currentPadding.Bottom)

            If (ModCommon.IsTrialVersion) Then
                ProjectsExceedingTrialPromptLabel.Visible = True
                ProjectsExceedingTrialLimitLabel.Visible = True
                TrialNoticeLabel.Visible = True
                ' Each RemoveAt(9) deletes the row style at index 9, and the next row then moves
                ' up to that index. The three removals therefore take out three consecutive rows,
                ' and RowCount drops by one after each of them.
                SummaryTableLayoutPanel.RowStyles.RemoveAt(9)
                SummaryTableLayoutPanel.Controls.Remove(ProjectsExceedingTrialPromptLabel)
                SummaryTableLayoutPanel.Controls.Remove(ProjectsExceedingTrialLimitLabel)
                SummaryTableLayoutPanel.RowCount = SummaryTableLayoutPanel.RowCount - 1
                SummaryTableLayoutPanel.RowStyles.RemoveAt(9)
                SummaryTableLayoutPanel.Controls.Remove(TrialNoticeLabel)
                SummaryTableLayoutPanel.RowCount = SummaryTableLayoutPanel.RowCount - 1

                SummaryTableLayoutPanel.RowStyles.RemoveAt(9)
                SummaryTableLayoutPanel.Controls.Remove(TrialSpacerLabel)
                SummaryTableLayoutPanel.RowCount = SummaryTableLayoutPanel.RowCount - 1
            End If

            ' Sizes the list before its position is set below, so that ResizeHeight, at the end,
            ' works from the list's final height.
            ResizeListHeight()
            Dim measureGraphics As Graphics = SummaryTitleLabel.CreateGraphics()
            If (Not ModCommon.IsTrialVersion) Then
                ' The progress bar sits below the summary table with a gap of one line of text in
                ' the title font. In the trial branch the gap is two lines.
                ConversionProgressBar.Top = SummaryTableLayoutPanel.Top + SummaryTableLayoutPanel.Height + (measureGraphics.MeasureString(StringResources.GetString(729965645), SummaryTitleLabel.Font).Height)
            Else
                ConversionProgressBar.Top = SummaryTableLayoutPanel.Top + SummaryTableLayoutPanel.Height + 2 * (measureGraphics.MeasureString(StringResources.GetString(729965645), SummaryTitleLabel.Font).Height)
            End If
            CloseButton.Top = ConversionProgressBar.Top + ConversionProgressBar.Height + 5

            ' Centres the close button under the progress bar. The converting panel then grows if
            ' needed, so that the button plus a 5 pixel margin fits inside it.
            CloseButton.Left = ConversionProgressBar.Left + ((ConversionProgressBar.Width - CloseButton.Width) / 2)
            If (CloseButton.Top + CloseButton.Height + 5 > ConvertingPanel.Top + ConvertingPanel.Height) Then
                ConvertingPanel.Height = CloseButton.Top + CloseButton.Height - ConvertingPanel.Top + 5
            End If

            ' New Panel(5) declares upper bound 5, which gives the six slots filled below.
            Dim panels() As Panel = New Panel(5) {}
            panels(0) = CompilerErrorsPanel
            panels(1) = SuccessPanel
            panels(2) = TrialLimitPanel
            panels(3) = CriticalErrorPanel
            panels(4) = KilledPanel
            panels(5) = NotConvertedPanel

            ' Every result panel is given the converting panel's parent, dock and bounds, and is
            ' then hidden. ShowFinalState can later swap one of them in at the same spot.
            For Each panel As Panel In panels
                panel.Parent = ConvertingPanel.Parent
                panel.Dock = ConvertingPanel.Dock
                panel.Left = ConvertingPanel.Left
                panel.Top = ConvertingPanel.Top
                panel.Width = ConvertingPanel.Width
                panel.Height = ConvertingPanel.Height
                panel.Visible = False
            Next
            Dim bottom As Integer
            Dim panelBottom As Integer = ConvertingPanel.Top + ConvertingPanel.Height
            Dim buttonBottom As Integer = CloseButton.Top + CloseButton.Height

            ' The process list starts below whichever ends lower, the converting panel or the
            ' close button, plus a 5 pixel gap.
            bottom = Math.Max(panelBottom, buttonBottom)
            ActiveProjectsLabel.Top = bottom + 5
            ProcessesListView.Top = ActiveProjectsLabel.Top + ActiveProjectsLabel.Height

            ' The extra width is the wider of the label text and the formatted total count, so
            ' that the largest count fits beside the summary table.
            Dim labelWidth As Integer = measureGraphics.MeasureString(StringResources.GetString(729961196), ProjectsSuccessfulLabel.Font).Width
            Dim countWidth As Integer = measureGraphics.MeasureString(FormatCount(_totalCount), ProjectsSuccessfulLabel.Font).Width
            If (countWidth > labelWidth) Then
                labelWidth = countWidth
            End If
            ' growOnly is False here, so the form is set to exactly this width, even if that makes
            ' it narrower.
            ResizeWidth(SummaryTableLayoutPanel.Left + SummaryTableLayoutPanel.Width + labelWidth, False)

            ResizeHeight()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub HideStartPanel()
        StartPanel.Visible = False

    End Sub
    ''' <summary>
    ''' Builds _pendingIdsByVersion, a map from version to a list of project ids. A project whose
    ''' stored version is Undetermined is looked up in the database, and the status bar shows its
    ''' position out of _totalCount while that happens.
    ''' </summary>
    Private Sub CollectProjectsByVersion()
        Dim counter As Integer = 0
        For Each projectId As Integer In _projectVersions.Keys
            Dim version As VisualStudioVersionEnum = _projectVersions(projectId)

            counter += 1
            If (version = VisualStudioVersionEnum.Undetermined) Then
                SetStatusText(StringResources.GetString(729961214) & counter & StringResources.GetString(729961157) & _totalCount)
                Application.DoEvents()

                version = ModDatabaseCommon.GetProjectVisualStudioVersion(projectId)
            End If
            ' A version's list is created the first time that version appears. After that, ids are
            ' appended in the order the keys are enumerated.
            If (_pendingIdsByVersion.ContainsKey(version) = False) Then
                _pendingIdsByVersion.Add(version, New List(Of Integer)())
            End If

            _pendingIdsByVersion(version).Add(projectId)
        Next

    End Sub
    Private Sub OnFormActivated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form gains focus. Clearing _isInitialized first makes the
        ' setup below run only on the first activation.
        If (_isInitialized = True) Then
            _isInitialized = False
            modVbtocs.MouseBusy()

            PrepareLayout()
            Application.DoEvents()
            MaxProcessesNumericUpDown.Value = ApplicationSettings.NbrParallelProcesses
            SetStatusText(StringResources.GetString(729961170))
            ' Sets the start time for the elapsed-time display and the estimate, and Timer1 then
            ' refreshes the elapsed time on each tick.
            _startTime = Now
            Timer1.Enabled = True

            Application.DoEvents()
            ' _totalCount has to be set before CollectProjectsByVersion, whose status text shows
            ' it, and before any progress maths divides by it.
            _totalCount = _projectVersions.Count
            _completedCount = 0

            CollectProjectsByVersion()

            ConvertProjectGroups()
        End If
    End Sub
    Private Sub ConvertProjectGroups()
        If (_isAborted = True) Then
            Return
        End If
        ' With no groups there is nothing to start, and the arrays below would have no elements.
        Dim groupCount As Integer = _pendingIdsByVersion.Count
        If (groupCount = 0) Then Return

        Dim projectCounts(groupCount - 1) As Integer
        Dim versions(groupCount - 1) As VisualStudioVersionEnum
        Dim i As Integer = 0
        For Each version As VisualStudioVersionEnum In _pendingIdsByVersion.Keys
            projectCounts(i) = _pendingIdsByVersion(version).Count
            versions(i) = version
            i += 1
        Next
        ' Sorts the counts in ascending order and moves the versions in step with them. Reversing
        ' both arrays then gives descending order, so the biggest group gets the first free slot.
        ' Example: A=10, B=3 becomes versions = {A, B}.
        Array.Sort(projectCounts, versions)
        Array.Reverse(projectCounts)
        Array.Reverse(versions)
        ' Counts how many processes this call has started for each version, so that a version
        ' never gets more new processes than it has pending projects.
        Dim startedByVersion As New Dictionary(Of VisualStudioVersionEnum, Integer)
        Dim versionIndex As Integer = 0
        Dim context As ProblemTypes
        ' Fills only the free slots up to ApplicationSettings.NbrParallelProcesses, cycling through the versions.
        ' Example: MaxItems=4, nothing running, A=10 and B=3 start A, B, A, B. If no slot is free
        ' the loop does not run.
        For slot As Integer = _instanceVersions.Count To ApplicationSettings.NbrParallelProcesses - 1
            Dim currentVersion As VisualStudioVersionEnum = versions(versionIndex)
            Dim startedCount As Integer = 0
            If (startedByVersion.ContainsKey(currentVersion) = True) Then
                startedCount = startedByVersion(currentVersion)
            End If

            If (_pendingIdsByVersion.ContainsKey(currentVersion) = True AndAlso startedCount < _pendingIdsByVersion(currentVersion).Count) Then
                Dim converterProcess As Process
                Dim processId As Integer
                ' The converter is started with an empty list and this window's handle, so it can
                ' post its messages back to WndProc. A Nothing result means the start failed.
                converterProcess = modVbtocs.StartConverterProcess(New ArrayList(), Handle.ToInt32(), currentVersion, StringResources.GetString(729971209), context)
                If (converterProcess IsNot Nothing) Then
                    processId = converterProcess.Id
                    ' The process id is registered with its version and an attempt count of 0.
                    ' Both are added only if the id is not already a key.
                    If (_instanceVersions.ContainsKey(processId) = False) Then
                        _instanceVersions.Add(processId, currentVersion)
                    End If
                    If (_attemptCounts.ContainsKey(processId) = False) Then
                        _attemptCounts.Add(processId, 0)
                    End If
                    If (startedByVersion.ContainsKey(currentVersion) = False) Then
                        startedByVersion.Add(currentVersion, 0)
                    End If
                    startedByVersion(currentVersion) += 1
                Else
                    ' When no process can be started for a version, every project pending for it
                    ' is counted as not converted at once.
                    _projectsWithErrorsCount += _pendingIdsByVersion(currentVersion).Count
                    ProjectsNotConvertedLabel.Text = FormatCount(_projectsWithErrorsCount)

                    ' Each failed project goes through the same steps a converter would report:
                    ' its status is set to Not_Converted and old results are deleted. The handler
                    ' is then called with the title-bar, project-handle and total-progress events,
                    ' in that order, so the flag that cnSetTitlebarText clears is set again from
                    ' the stored status before cnTotalProgress acts on it.
                    For Each projectId As Integer In _pendingIdsByVersion(currentVersion)
                        _currentProjectId = projectId

                        UpdateProgress(projectId)
                        ModDatabaseCommon.UpdateProjectStatus(projectId, ProjectStatus.Not_Converted)

                        ModDatabaseCommon.DeleteProjectConversionResults(projectId)
                        ConversionEventHandler(projectId, ConversionEvent.cnSetTitlebarText, Nothing, Nothing, String.Empty)
                        ConversionEventHandler(projectId, ConversionEvent.cnGetProjectHandle, projectId, Nothing, String.Empty)
                        ConversionEventHandler(projectId, ConversionEvent.cnTotalProgress, Nothing, Nothing, String.Empty)

                        Dim titleText As String = projectId & StringResources.GetString(729961021)
                        ConversionEventHandler(projectId, ConversionEvent.cnSetTitlebarText2, Nothing, Nothing, titleText)
                    Next

                    ' Removing the group means later calls no longer try this version.
                    _pendingIdsByVersion.Remove(currentVersion)

                    ' This is the shared completion test. The five outcome counters together must
                    ' reach _totalCount before the final state is shown.
                    If (_totalCount = _processedProjectCount + _successfulProjectCount + _projectsWithErrorsCount + _errorCount + _killCount) Then
                        ShowFinalState()
                        modVbtocs.MouseNormal()
                    End If
                End If
            End If

            versionIndex += 1

            ' Wraps round to the first (largest) version after the last one, which gives the round
            ' robin described above.
            If (versionIndex > UBound(versions)) Then
                versionIndex = 0
            End If
        Next
    End Sub

    Private Sub UpdateProjectCompletion(ByVal projectId As Integer)
        Dim fileCount As Integer
        Dim lineCount As Integer
        Dim errorLineCount As Integer
        ' Reads the project's file, line and error-line counts through the ByRef arguments.
        ModDatabaseCommon.GetProjectFilesLines(projectId, fileCount, lineCount, errorLineCount)

        ' The labels hold the running totals. Each one is read back with CInt, the new amount is
        ' added, and the result is formatted again, so FormatCount's output must parse back as an
        ' Integer.
        TotalFilesLabel.Text = FormatCount(CInt(TotalFilesLabel.Text) + fileCount)
        TotalLinesLabel.Text = FormatCount(CInt(TotalLinesLabel.Text) + lineCount)
        LinesInErrorLabel.Text = FormatCount(CInt(LinesInErrorLabel.Text) + errorLineCount)

        ' With zero lines the percentage would divide by zero, so a fixed text is shown instead.
        If (CInt(TotalLinesLabel.Text) = 0) Then
            PercentConvertedLabel.Text = StringResources.GetString(729946057)
        Else
            ' The share of lines without errors: 1000 lines with 50 in error gives (1000 - 50) /
            ' 1000 = 0.95, which is formatted with 2 decimals.
            PercentConvertedLabel.Text = FormatPercent(((CDbl(TotalLinesLabel.Text) - CDbl(LinesInErrorLabel.Text)) / CDbl(TotalLinesLabel.Text)), 2)
        End If

        ' The per-project state is dropped once the project is counted. A later event for the same
        ' id would create a fresh entry through GetOrCreateProjectState.
        _projectRecordsById.Remove(projectId)

        If (_totalCount = _processedProjectCount + _successfulProjectCount + _projectsWithErrorsCount + _errorCount + _killCount) Then
            ShowFinalState()
            modVbtocs.MouseNormal()
        End If
        UpdateElapsedTime()
    End Sub
    Private Sub UpdateProjectProgress(ByVal projectId As Integer, ByVal processId As Integer, ByVal percent As Integer)
        ' The row is updated only when a list item exists for the process. With processId 0 (no
        ' row found) only the overall bar is updated.
        If (_itemsByProcessId.ContainsKey(processId)) Then
            Dim item As ListViewItem = _itemsByProcessId(processId)
            item.SubItems(3).Text = percent & StringResources.GetString(729971305)
        End If
        Dim state As ConversionState
        state = GetOrCreateProjectState(projectId)
        state.percentComplete = percent
        Dim overallPercent As Integer
        ' The current project's fraction is added to the number of finished projects, and the
        ' total is scaled to a percentage. Example: 2 of 4 done and the current one at 50% gives
        ' 100 * (0.5 + 2) / 4 = 62.5, which is then stored in an Integer.
        overallPercent = 100 * ((percent / 100) + _completedCount) / _totalCount
        If (overallPercent <> ConversionProgressBar.Value) Then
            ' Any value above 100 is clamped to 99, so the bar never shows as full before
            ' ShowFinalState hides it.
            If (overallPercent > 100) Then
                overallPercent = 99
            End If
            ConversionProgressBar.Value = overallPercent
            UpdateElapsedTime()
            ConversionProgressBar.Refresh()
            SetStatusText(overallPercent & StringResources.GetString(729965851))
        End If
    End Sub
    Private Sub SetStatusText(ByVal text As String)
        StatusPanel.Text = text
    End Sub
    ''' <summary>
    ''' Returns the state for a project, creating and storing an empty one on first use. Because of
    ''' this, an event for an unknown project always gets a state to work on.
    ''' </summary>
    Private Function GetOrCreateProjectState(ByVal projectId As Integer) As ConversionState
        If (Not _projectRecordsById.ContainsKey(projectId)) Then
            _projectRecordsById.Add(projectId, New ConversionState())
        End If
        Return _projectRecordsById(projectId)
    End Function

    ''' <summary>
    ''' Looks for the list row whose Tag holds the project id and returns the process id it is keyed
    ''' by, or 0 if no row matches. The search is linear over the rows shown.
    ''' </summary>
    Private Function ProcessIdOfProject(ByVal projectId As Integer) As Integer
        For Each processId As Integer In _itemsByProcessId.Keys
            If CInt(_itemsByProcessId(processId).Tag) = projectId Then
                Return processId
            End If
        Next
        Return 0
    End Function

    Public Sub ConversionEventHandler(ByVal projectId As Integer, _
  ByVal eventtype As ConversionEvent, ByVal obj1 As Object, _
  ByVal obj2 As Object, ByVal msg As String)
        Try
            Dim pref As ConversionState
            pref = GetOrCreateProjectState(projectId)
            ' UpdateEstimate runs on every event, but its own one-second limit means the label is
            ' recomputed at most once per second.
            UpdateEstimate(pref)

            Select Case (eventtype)
                Case ConversionEvent.cnShowInfo
                    InfoPanel.Text = msg
                Case ConversionEvent.cnError
                    ' pendingWarnings is reset by cnError and incremented by cnStarted. cnFinished
                    ' then uses it to decide which counter the project is added to.
                    pref.pendingWarnings = 0
                Case ConversionEvent.cnStarting
                Case ConversionEvent.cnStarted
                    pref.pendingWarnings += 1
                Case ConversionEvent.cnSaved
                    ' Each cnSaved event adds one to _errorCount, shows it in
                    ' ProjectsExceedingTrialLimitLabel, and completes the project through
                    ' UpdateProjectCompletion.
                    _errorCount += 1
                    ProjectsExceedingTrialLimitLabel.Text = FormatCount(_errorCount)
                    UpdateProjectCompletion(projectId)
                Case ConversionEvent.cnProgress
                    _csLinesInErrorCount += 1
                    CsLinesInErrorLabel.Text = StringResources.GetString(729960981) & FormatCount(_csLinesInErrorCount) & StringResources.GetString(729953889)
                Case ConversionEvent.cnFinished
                    ' A positive pendingWarnings adds the project to _successfulProjectCount,
                    ' shown in ProjectsWithWarningsLabel. Otherwise it is added to
                    ' _processedProjectCount, shown in ProjectsSuccessfulLabel. In both cases the
                    ' project then goes through the completion path.
                    If (pref.pendingWarnings > 0) Then
                        _successfulProjectCount += 1
                        ProjectsWithWarningsLabel.Text = FormatCount(_successfulProjectCount)
                    Else
                        _processedProjectCount += 1
                        ProjectsSuccessfulLabel.Text = FormatCount(_processedProjectCount)
                    End If
                    UpdateProjectCompletion(projectId)
                Case ConversionEvent.cnProjectProgress
                    ' isProgressHidden stays as it is until cnTotalProgress clears it. While it is
                    ' True, per-project progress is ignored.
                    If (pref.isProgressHidden = True) Then
                        Return
                    End If
                    Dim percent As Integer
                    Dim processId As Integer
                    ' obj1 carries a fraction from 0 to 1; 0.42 becomes 42. The converter's
                    ' progress event carries no process id: the process is the one whose row
                    ' shows the project.
                    percent = CDbl(obj1) * 100
                    processId = ProcessIdOfProject(projectId)
                    UpdateProjectProgress(projectId, processId, percent)
                Case ConversionEvent.cnSetTitlebarText
                    ' needsUpdate is cleared here, set again by cnGetProjectHandle when the stored
                    ' status is 1, and read by cnTotalProgress.
                    pref.needsUpdate = False
                Case ConversionEvent.cnTotalProgress
                    pref.isProgressHidden = False
                    UpdateElapsedTime()

                    ' A flagged project is counted as not converted, and its row on
                    ' _multipleProjectsForm is refreshed from its database record, version and
                    ' counts of problems, notes and compiler errors. Its state is then dropped and
                    ' the completion test is run.
                    If (pref.needsUpdate = True) Then
                        _projectsWithErrorsCount += 1
                        ProjectsNotConvertedLabel.Text = FormatCount(_projectsWithErrorsCount)

                        Dim record As Hashtable
                        Dim projectKind As Integer

                        record = ModOleDb.GetRow(StringResources.GetString(729944726), projectId)
                        projectKind = CInt(record(StringResources.GetString(729965873)))
                        _multipleProjectsForm.UpdateProject(projectId, ModCommon.VisualStudioVersionToString(CType(projectKind, VisualStudioVersionEnum)), CInt(record(StringResources.GetString(729965982))), CInt(record(StringResources.GetString(729966050))), ModDatabaseCommon.GetNbrProblemsForProject(projectId), ModDatabaseCommon.GetNbrNotesForProject(projectId), ModDatabaseCommon.GetNbrCompilerErrorsForProject(projectId), CDbl(record(StringResources.GetString(729966041))), CDbl(record(StringResources.GetString(729954466))))

                        _projectRecordsById.Remove(projectId)

                        If (_totalCount = _processedProjectCount + _successfulProjectCount + _projectsWithErrorsCount + _errorCount + _killCount) Then
                            ShowFinalState()
                            modVbtocs.MouseNormal()
                        End If
                    End If
                Case ConversionEvent.cnGetProjectHandle
                    Dim projectHandle As Integer = CInt(obj1)
                    Dim row As DataRow = ModDatabaseCommon.GetProjectRow(projectHandle)
                    ' A missing project row is treated as unreachable and stops handling of this
                    ' event.
                    If (row Is Nothing = True) Then
                        ModMain.ShouldntGetHere()
                        Return
                    End If
                    Dim status As Integer
                    status = CInt(row(StringResources.GetString(729971201)))
                    If (status = 1) Then
                        pref.needsUpdate = True
                    End If
                ' The events from here to the end of the Select are accepted and ignored.
                Case ConversionEvent.cnBusy
                Case ConversionEvent.cnClosed
                Case ConversionEvent.cnAskConvertForm
                Case ConversionEvent.cnAskShapeAddInForm
                Case ConversionEvent.cnAskMappingForm
                Case ConversionEvent.cnAskApplication
                Case ConversionEvent.cnUpgrade
                Case ConversionEvent.cnGetWarnings
                Case ConversionEvent.cnPurge
                Case ConversionEvent.cnReplaceAddInProgramIdWithAddInController
                Case ConversionEvent.AddRunTimeException
                Case ConversionEvent.cnSetOutputFilename
                Case ConversionEvent.cnActionF5
                Case ConversionEvent.cnActionF17
                Case ConversionEvent.cnActionF8
                Case ConversionEvent.cnActionShiftF8
                Case ConversionEvent.cnActionCtrlF9
                Case ConversionEvent.cnSetTitlebarText2
            End Select
        Catch ex As Exception

        End Try
    End Sub

#Region "Private Functions"
    ''' <summary>
    ''' Counts are formatted through a resource format string. Other code reads the resulting label
    ''' text back with CInt, so the format has to stay numeric.
    ''' </summary>
    Private Function FormatCount(ByVal count As Integer) As String
        Dim formatted As String
        formatted = String.Format(StringResources.GetString(729961082), count)
        Return formatted
    End Function
    ''' <summary>
    ''' Shows the outcome: the progress display is turned off, the status bar panels are reset, the
    ''' timer stops, and exactly one result panel is chosen.
    ''' </summary>
    Private Sub ShowFinalState()
        ConversionProgressBar.Visible = False

        ProjectNoLabel.Text = StringResources.GetString(729948443)

        InfoPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.None
        InfoPanel.Text = String.Empty
        InfoPanel.Icon = Nothing
        InfoPanel.Width = InfoPanel.MinWidth
        StatusPanel.Width = 200
        StatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring

        Timer1.Enabled = False
        ConvertingPanel.Visible = False
        CompilerErrorsPanel.Visible = False
        SuccessPanel.Visible = False
        TrialLimitPanel.Visible = False
        KilledPanel.Visible = False
        NotConvertedPanel.Visible = False

        ' The checks are in priority order: killed processes, then a critical error, then
        ' _errorCount, then processed projects with none in the warnings count, then projects not
        ' converted. If none of these applies, CompilerErrorsPanel is shown.
        If (_killCount > 0) Then
            KilledPanel.Visible = True
            SetStatusText(StringResources.GetString(729961077))
        ElseIf (_hasCriticalError = True) Then
            SetStatusText(StringResources.GetString(729960875))
            CriticalErrorPanel.Visible = True
        ElseIf (_errorCount > 0) Then
            TrialLimitPanel.Visible = True
            SetStatusText(StringResources.GetString(729960881))
        ElseIf (_processedProjectCount > 0 AndAlso _successfulProjectCount = 0) Then
            SuccessPanel.Visible = True
            SetStatusText(StringResources.GetString(729960849))
        ElseIf (CInt(ProjectsNotConvertedLabel.Text) > 0) Then
            NotConvertedPanel.Visible = True
            SetStatusText(StringResources.GetString(729960958))
        Else
            CompilerErrorsPanel.Visible = True
            SetStatusText(StringResources.GetString(729960849))
        End If

        ActiveProjectsLabel.Visible = False
        ProcessesListView.Visible = False

        ' The form is cut off just above ActiveProjectsLabel, which hides the process list area.
        ' The trailing -5 trims part of the gap left above it by PrepareLayout.
        Me.Height = ActiveProjectsLabel.Top + StatusBar.Height + (Me.Height - Me.ClientSize.Height) - 5

        ' Set after the height change so that later ResizeHeight calls, for example from
        ' RemoveListItem, keep the reduced height.
        _isFinished = True

        CenterVertically()
        CloseButton.Enabled = True
        StopConversionLinkLabel.Visible = False
        KillSelectedButton.Visible = False
        Me.Refresh()
        Application.DoEvents()
    End Sub
    Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        UpdateElapsedTime()
    End Sub
    Private Sub UpdateElapsedTime()
        TimePanel.Text = GetElapsedText()
        Application.DoEvents()
    End Sub
    Private Function GetElapsedText() As String
        ' Elapsed time is measured from _startTime, which is set when the form is first activated.
        Dim elapsed As TimeSpan = Now.Subtract(_startTime)

        Return modVbtocs.TimeSpanShortDescription(elapsed)
    End Function
    Private Sub UpdateEstimate(ByVal state As ConversionState)
        ' Estimates are throttled to one per second. Calls within a second of the last update
        ' return without changes.
        If (Now.Subtract(_lastProgressUpdate).TotalSeconds < 1) Then
            Return
        End If
        _lastProgressUpdate = Now

        ' Uses the same overall percentage formula as UpdateProjectProgress, but based on the
        ' given state's percentComplete.
        Dim percentDone As Double = 100 * ((state.percentComplete / 100) + _completedCount) / _totalCount
        ' Zero progress would divide by zero below, so a fixed text is shown instead.
        If (percentDone = 0) Then
            EstimatedTimeLeftLabel.Text = StringResources.GetString(729960902)
            EstimatedTimeLeftLabel.Refresh()
            Return
        End If
        ' Assumes the remaining work goes at the rate seen so far. Example: 25% done after 10
        ' minutes gives 75 * 10 / 25 = 30 minutes left, computed in ticks.
        Dim remainingTicks As Double = ((100 - percentDone) * Now.Subtract(_startTime).Ticks) / percentDone
        Dim remainingTime As TimeSpan
        Dim text As String

        remainingTime = New TimeSpan(CLng(remainingTicks))
        text = String.Empty
        ' Under one minute a fixed text is shown. Otherwise days, hours and minutes are added only
        ' when they are non-zero, and each uses its singular text when it equals 1. Minutes are
        ' always added in this branch, even when the value is 0.
        If (remainingTime.Days = 0 And remainingTime.Hours = 0 And remainingTime.Minutes = 0) Then
            text = StringResources.GetString(729944309)
        Else
            If (remainingTime.Days = 1) Then
                text = remainingTime.Days & StringResources.GetString(729960747)
            ElseIf (remainingTime.Days > 1) Then
                text = remainingTime.Days & StringResources.GetString(729960742)
            End If
            If (remainingTime.Hours = 1) Then
                text = text & remainingTime.Hours & StringResources.GetString(729960752)
            ElseIf (remainingTime.Hours > 1) Then
                text = text & remainingTime.Hours & StringResources.GetString(729960706)
            End If

            If (remainingTime.Minutes = 1) Then
                text = text & remainingTime.Minutes & StringResources.GetString(729960723)
            Else
                text = text & remainingTime.Minutes & StringResources.GetString(729944284)
            End If
        End If

        EstimatedTimeLeftLabel.Text = text
        EstimatedTimeLeftLabel.Refresh()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)

        Try
            Select Case m.Msg

                ' A complete message is dispatched by key with the text fields gathered so far,
                ' and is then removed. The removal comes after the call, so the handler sees the
                ' full message.
                Case VBTOCS_MSG
                    Dim key As Integer = m.LParam.ToInt32
                    If (_pendingMessages.ContainsKey(key)) Then
                        Dim pref As PendingMessage
                        pref = _pendingMessages(key)
                        ConversionEventHandler(key, pref.EventKind, pref.FirstText, pref.SecondText, pref.ThirdText)

                        If (_pendingMessages.ContainsKey(key)) Then
                            _pendingMessages.Remove(key)
                        End If
                    End If

                Case VBTOCS_MSG_START_OBJ1
                    Dim key As Integer
                    key = m.LParam.ToInt32
                    ' Only START_OBJ1 creates an entry, so it must arrive before every other part
                    ' of a message for that key. Parts that arrive for an unknown key are dropped.
                    If (_pendingMessages.ContainsKey(key) = False) Then
                        _pendingMessages.Add(key, New PendingMessage)
                    End If
                    _pendingMessages(key).FirstText = String.Empty

                ' Text arrives one character per message; ExtractMessageData unpacks the key and the
                ' character code from a single LParam.
                Case VBTOCS_MSG_OBJ1
                    Dim key As Integer
                    Dim charCode As Integer
                    modVbtocs.ExtractMessageData(m.LParam.ToInt32, key, charCode)
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).FirstText &= Chr(charCode)
                    End If

                Case VBTOCS_MSG_START_OBJ2
                    Dim key As Integer
                    key = m.LParam.ToInt32
                    ' Resets the second text only for an existing entry. The third text and the
                    ' event kind are handled the same way below.
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).SecondText = String.Empty
                    End If

                Case VBTOCS_MSG_OBJ2
                    Dim key As Integer
                    Dim charCode As Integer
                    modVbtocs.ExtractMessageData(m.LParam.ToInt32, key, charCode)
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).SecondText &= Chr(charCode)
                    End If

                Case VBTOCS_MSG_START_MSG
                    Dim key As Integer
                    key = m.LParam.ToInt32
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).ThirdText = String.Empty
                    End If

                Case VBTOCS_MSG_MSG
                    Dim key As Integer
                    Dim charCode As Integer
                    modVbtocs.ExtractMessageData(m.LParam.ToInt32, key, charCode)
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).ThirdText &= Chr(charCode)
                    End If

                ' The event kind is packed with the key into LParam in the same way as the
                ' characters, and is cast to ConversionEvent.
                Case VBTOCS_MSG_EVENT
                    Dim key As Integer
                    Dim eventtype As Integer
                    modVbtocs.ExtractMessageData(m.LParam.ToInt32, key, eventtype)
                    If (_pendingMessages.ContainsKey(key)) Then
                        _pendingMessages(key).EventKind = CType(eventtype, ConversionEvent)
                    End If
                Case VBTOCS_MSG_PROJECTID
                    ' Records the project as the current one and updates its progress display.
                    Dim projectId As Integer = m.LParam.ToInt32
                    _currentProjectId = projectId
                    UpdateProgress(projectId)
                ' The converter asks for a project by id, and ConvertProject handles the request.
                Case VBTOCS_MSG_REQUEST_PRJID
                    Dim projectId As Integer = m.LParam.ToInt32
                    ConvertProject(projectId)
                ' The remaining cases pass the LParam value on to modVbtocs for database requests
                ' and assembly ids that come from a converter.
                Case VBTOCS_MSG_EXECSQL
                    Dim value As Integer = m.LParam.ToInt32
                    modVbtocs.RemoteExecuteSql(value)
                Case VBTOCS_MSG_EXECSQL_RETURN_DATATABLE
                    Dim value As Integer = m.LParam.ToInt32
                    modVbtocs.RemoteExecuteSqlReturnDataTable(value)
                Case VBTOCS_MSG_GET_ASSEMBLY_ID
                    modVbtocs.ProvideRequestedAssemblyId(m.LParam.ToInt32)
            End Select

            ' Default processing runs after every message, handled or not. The Catch block calls
            ' it too, so the window keeps working after HandleException.
            MyBase.WndProc(m)

        Catch ex As Exception
            HandleException(ex)
            MyBase.WndProc(m)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the process's row and its map entry, then shrinks the list and the form.
    ''' ResizeHeight does nothing once the final state is shown.
    ''' </summary>
    Private Sub RemoveListItem(ByVal processId As Integer)
        Try
            If (_itemsByProcessId.ContainsKey(processId) = True) Then
                Dim item As ListViewItem
                item = _itemsByProcessId(processId)
                ProcessesListView.Items.Remove(item)
                _itemsByProcessId.Remove(processId)
                ResizeListHeight()
                ResizeHeight()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub
#End Region

End Class
