' Runs a pool of external conversion processes, hands each one project at a time, and shows their
' progress in ProcessesListView. _instanceVersions maps each live process id to its Visual Studio
' version, and _pendingIdsByVersion holds the queue of project ids still to convert for each
' version. A process asks for work through ConvertProject, which either gives it the next queued
' id or retires it, then sends the result with modVbtocs.ProvideProjectIdToProcess and updates the
' process's row, which is tracked in _itemsByProcessId. The stop link, the kill actions and the
' MaxProcessesNumericUpDown control change the same shared state, so later ConvertProject calls
' see it. The remaining handlers size the list and its columns and position CloseButton.
Partial Public Class frmConvertingMultipleProjects
    Inherits Form

#Region "Field '     Private Filds '"
#End Region

#Region "Field '       Methods'"

    ''' <summary>
    ''' Called with the id of a process that is ready for work. Any exception raised here goes to
    ''' HandleException, so a failure does not reach the caller.
    ''' </summary>
    Private Sub ConvertProject(ByVal processId As Integer)
        Dim pendingIds As List(Of Integer)
        Dim projectId As Integer
        Dim version As VisualStudioVersionEnum
        Dim item As ListViewItem
        Dim projectName As String
        Dim statusText As String
        Dim projectPath As String
        Try
            ' A process that KillProcess or an earlier retirement has already removed gets
            ' nothing, not even the zero id.
            If Not _instanceVersions.ContainsKey(processId) Then
                Return
            End If
            version = _instanceVersions(processId)
            ' The list starts empty, so if any condition on the next line fails, the process falls
            ' through to the retirement branch.
            pendingIds = New List(Of Integer)()
            ' A process gets no further project once the run is aborted, once more processes are
            ' live than ApplicationSettings.NbrParallelProcesses allows, or after 200 projects. This is how lowering the
            ' parallel count shrinks the pool: surplus processes retire as they finish their
            ' current project.
            If _pendingIdsByVersion.ContainsKey(version) AndAlso Not _isAborted AndAlso _instanceVersions.Count <= ApplicationSettings.NbrParallelProcesses AndAlso _attemptCounts(processId) < 200 Then
                ' pendingIds refers to the same List object that is stored in the dictionary, so
                ' the removal on the next lines changes the shared queue.
                pendingIds = _pendingIdsByVersion(version)
            End If
            If pendingIds.Count > 0 Then
                projectId = pendingIds(0)
                ' Remove deletes only the first occurrence of the value, so a project id queued
                ' twice stays queued once.
                _pendingIdsByVersion(version).Remove(projectId)
                ' This counter feeds the limit of 200 projects per process checked above.
                _attemptCounts(processId) += 1
            Else
                ' A projectId of 0 means the process was retired. It is still passed to
                ' ProvideProjectIdToProcess, but no row is updated for it.
                projectId = 0
                ' The process is removed before the count test, so the test below sees the pool
                ' without it.
                _instanceVersions.Remove(processId)
                If _instanceVersions.Count = 0 AndAlso _isAborted Then
                    ShowFinalState()
                End If
                ' A version whose queue is now empty is dropped, so _pendingIdsByVersion.Count
                ' only counts versions that still have work.
                If _pendingIdsByVersion.ContainsKey(version) AndAlso _pendingIdsByVersion(version).Count = 0 Then
                    _pendingIdsByVersion.Remove(version)
                End If
                RemoveListItem(processId)
                ' ConvertProjectGroups is called again while any version still has queued
                ' projects.
                If _pendingIdsByVersion.Count <> 0 Then
                    ConvertProjectGroups()
                End If
            End If
            modVbtocs.ProvideProjectIdToProcess(processId, projectId)
            If projectId <> 0 Then
                projectName = String.Empty
                projectPath = String.Empty
                statusText = StringResources.ahu(729946057)
                ' projectName and projectPath start empty and stay empty unless this lookup sets
                ' them, in which case the row shows blanks.
                ModDatabaseCommon.GetProjectNameDirectory(projectId, projectName, projectPath)
                item = Nothing
                If _itemsByProcessId.ContainsKey(processId) Then
                    item = _itemsByProcessId(processId)
                End If
                ' The first project for a process creates its row: the process id as text, then
                ' project, path and status columns. The list and form are then resized for the
                ' extra row.
                If item Is Nothing Then
                    item = New ListViewItem(CStr(processId))
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(String.Empty)
                    ProcessesListView.Items.Add(item)
                    ResizeListHeight()
                    ResizeHeight()
                    If Not _itemsByProcessId.ContainsKey(processId) Then
                        _itemsByProcessId.Add(processId, item)
                    End If
                End If
                ' The row's Tag keeps the id of the project the process is working on now.
                item.Tag = projectId
                item.SubItems(1).Text = projectName
                item.SubItems(2).Text = projectPath
                item.SubItems(3).Text = statusText
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the list height to fit whichever is larger, the chosen process count or the current row
    ''' count. For example, rowHeight 17, four rows and firstTop 25 give 17*4+25+5 = 98.
    ''' </summary>
    Private Sub ResizeListHeight()
        Dim firstTop As Integer
        Dim rowHeight As Integer
        Dim rowCount As Integer = Convert.ToInt32(MaxProcessesNumericUpDown.Value)
        If ProcessesListView.Items.Count > rowCount Then
            rowCount = ProcessesListView.Items.Count
        End If
        Dim newHeight As Integer
        Dim addedPlaceholder As Boolean = False
        ' Row height can only be measured from a real item, so an empty list gets a temporary
        ' placeholder, which is cleared at the end.
        If ProcessesListView.Items.Count = 0 Then
            Dim placeholder As New ListViewItem(StringResources.ahu(729960813))
            ProcessesListView.Items.Add(placeholder)
            addedPlaceholder = True
        End If
        rowHeight = ProcessesListView.Items(0).GetBounds(ItemBoundsPortion.Entire).Height
        ' The top of the first visible row includes the column header area above it.
        firstTop = ProcessesListView.TopItem.Bounds.Top
        If rowHeight > 0 Then
            newHeight = rowHeight * rowCount + firstTop + 5
            ProcessesListView.Height = newHeight
            ProcessesListView.Refresh()
            ' DoEvents processes pending messages so the new height is painted straight away.
            Application.DoEvents()
        End If
        If addedPlaceholder Then
            ProcessesListView.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Adds one finished project to the counter label, shown as the completed count, a separator
    ''' and the total, each formatted by FormatCount. It then marks the state entry for the id as
    ''' hidden and records its version.
    ''' </summary>
    Private Sub UpdateProgress(ByVal processId As Integer)
        _completedCount += 1
        ProjectNoLabel.Text = FormatCount(_completedCount) & StringResources.ahu(729961157) & FormatCount(_totalCount)
        ProjectNoLabel.Refresh()
        Dim state As ConversionState = GetOrCreateProjectState(processId)
        state.isProgressHidden = True
        state.visualStudioVersion = ModDatabaseCommon.GetProjectVisualStudioVersion(processId)
    End Sub

    ''' <summary>
    ''' Works only on the first confirmed click. The No button is the default, and setting
    ''' _isAborted stops ConvertProject from handing out further projects while running processes
    ''' finish their current one.
    ''' </summary>
    Private Sub OnStopConversionClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles StopConversionLinkLabel.LinkClicked
        If _isAborted Then
            Return
        End If
        If (MessageBox.Show(StringResources.ahu(729960826), StringResources.ahu(729960688), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No) Then
            Return
        End If
        ' The link is disabled so the abort cannot be requested twice.
        StopConversionLinkLabel.Enabled = False
        StopConversionLinkLabel.Text = StringResources.ahu(729960491)
        _isAborted = True
        Dim item As ListViewItem
        ' A marker is appended to the project column of every row present at this point.
        For Each item In ProcessesListView.Items
            Dim subItem As ListViewItem.ListViewSubItem = item.SubItems(1)
            subItem.Text = subItem.Text & StringResources.ahu(729960501)
        Next
    End Sub

    Private Sub OnMaxProcessesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxProcessesNumericUpDown.ValueChanged
        Dim numeric As NumericUpDown
        Try
            ' The work below runs only while _isInitialized is False.
            If Not _isInitialized Then
                ResizeListHeight()
                ResizeHeight()
                numeric = DirectCast(sender, NumericUpDown)
                ' The new value is saved, and ConvertProject compares it against the live process
                ' count each time a process asks for work.
                ApplicationSettings.NbrParallelProcesses = Convert.ToInt32(numeric.Value)
                ApplicationSettings.SaveSettings()
                ConvertProjectGroups()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnKillAllProcessesLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llKillProcesses.LinkClicked
        If (MessageBox.Show(StringResources.ahu(729960454), StringResources.ahu(729962451), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No) Then
            Return
        End If
        Try
            ' The keys are copied first because KillProcess removes entries from
            ' _instanceVersions, and changing a Dictionary while enumerating its Keys throws
            ' InvalidOperationException.
            Dim list As New List(Of Integer)()
            Dim processId As Integer
            For Each processId In _instanceVersions.Keys
                list.Add(processId)
            Next
            Dim id As Integer
            For Each id In list
                KillProcess(id)
            Next
            ' ShowFinalState runs whether the loop finishes or throws.
            ShowFinalState()
        Catch ex As Exception
            ShowFinalState()
        End Try

    End Sub

    ''' <summary>
    ''' The row turns salmon and is repainted before the blocking WaitForExit, so the user sees
    ''' which process is being killed.
    ''' </summary>
    Private Sub KillProcess(ByVal processId As Integer)
        Try
            ' The count is raised before the process is looked up and killed, so a worker that
            ' has already ended, or an attempt that throws, is still counted.
            Me._killCount = Me._killCount + 1
            ' Process.GetProcessById throws ArgumentException when no process has that id. The
            ' outer catch then swallows it, and the removal at the end is skipped.
            Dim processById As Process = Process.GetProcessById(processId)
            If (Not processById Is Nothing) Then
                Dim item As ListViewItem = Me._itemsByProcessId(processId)
                item.BackColor = System.Drawing.Color.Salmon
                item.SubItems(1).Text = StringResources.ahu(729962253)
                item.SubItems(2).Text = String.Empty
                item.SubItems(3).Text = String.Empty
                ProcessesListView.Refresh()
                Application.DoEvents()

                Try
                    processById.Kill()
                    ' WaitForExit blocks the UI thread until the process ends. The row is removed
                    ' only once HasExited confirms the exit.
                    processById.WaitForExit()
                    If (processById.HasExited) Then
                        RemoveListItem(processId)
                    End If
                Catch ex As System.Exception
                    HandleException(ex)
                End Try
            End If
            ' After this, a late ConvertProject call from the same id returns at its first check.
            Me._instanceVersions.Remove(processId)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub OnOpenLogLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLocks.LinkClicked
        modVbtocs.ShowHelp()
    End Sub
    Private Sub OnOpenHelpLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llExceptions.LinkClicked
        modVbtocs.ShowHelp()
    End Sub

    Private Sub OnCloseClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Serves both the button and the context menu item.
    ''' </summary>
    Private Sub OnKillSelectedClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KillSelectedButton.Click, KillProcessMenuItem.Click
        Dim item As ListViewItem
        Dim processId As Integer
        If (ProcessesListView.SelectedItems.Count = 0) Then
            Return
        End If

        For Each item In ProcessesListView.SelectedItems
            ' The first column holds the process id as text, written by ConvertProject with
            ' CStr(processId), so CInt turns it back into the id.
            processId = CInt(item.Text)
            Me.KillProcess(processId)
        Next
        ' ConvertProjectGroups is called after the kills, and the final state is shown only when
        ' no processes remain.
        ConvertProjectGroups()
        If _instanceVersions.Count = 0 Then
            ShowFinalState()
        End If
    End Sub


    Private Sub RefreshStatusLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryTableLayoutPanel.SizeChanged
        Dim graphic As System.Drawing.Graphics
        Try
            ' The text is measured with a Graphics object from the label, so its width matches the
            ' label's font.
            graphic = ProjectsSuccessfulLabel.CreateGraphics()
            ' The form width is set to the right edge of SummaryTableLayoutPanel plus the measured width of
            ' the text.
            ResizeWidth(CInt(Me.SummaryTableLayoutPanel.Left + Me.SummaryTableLayoutPanel.Width + graphic.MeasureString(StringResources.ahu(729965645), ProjectsSuccessfulLabel.Font).Width), True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CenterHorizontally(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConversionProgressBar.SizeChanged

        Try
            ' Centers CloseButton under the progress bar. For example, Left 10, Width 300 and
            ' button width 80 give 10 + 220/2 = 120. The division yields a Double, and CInt rounds
            ' halves to even, so 110.5 becomes 110.
            Me.CloseButton.Left = CInt(Me.ConversionProgressBar.Left + (Me.ConversionProgressBar.Width - Me.CloseButton.Width) / 2)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CenterVertically()
        ' Centers CloseButton in the space between the bottom of SummaryTableLayoutPanel and the status bar.
        Me.CloseButton.Top = CInt(Me.SummaryTableLayoutPanel.Top + Me.SummaryTableLayoutPanel.Height + (Me.ClientSize.Height - (Me.SummaryTableLayoutPanel.Top + Me.SummaryTableLayoutPanel.Height) - StatusBar.Height - Me.CloseButton.Height) / 2)
    End Sub

    Private Sub ResizeListWidth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessesListView.SizeChanged
        Try
            ' PathColumnHeader takes the width left over after the other three columns, minus 5.
            Me.PathColumnHeader.Width = Me.ProcessesListView.Width - Me.ProcessIdColumnHeader.Width - Me.PercentDoneColumnHeader.Width - Me.ProjectColumnHeader.Width - 5
        Catch ex As Exception
        End Try


    End Sub

    Private Sub OnReconvertProjectsLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llReconvertProjectsWithErrors.LinkClicked

        Try
            ' The flag is set before Close, so it is already set while the form closes.
            ReconvertProjectsWithErrors = True
            Close()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnReconvertVBProjectsLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llReconvertVBProjectsWithErrors.LinkClicked


        Try
            ' The flag is set before Close, in the same way as the reconvert link above.
            ReconvertVBProjectsWithErrors = True
            Close()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnPurchaseLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llPurchase.LinkClicked, llBuy.LinkClicked
        modVbtocs.BuyProgram()
    End Sub

#End Region

    ''' <summary>
    ''' Holds a ConversionEvent kind together with up to three text values.
    ''' </summary>
    Private NotInheritable Class PendingMessage
        Public ThirdText As String
        Public EventKind As ConversionEvent
        Public FirstText As String
        Public SecondText As String
    End Class

    ''' <summary>
    ''' Holds the per-id state returned by GetOrCreateProjectState. UpdateProgress sets
    ''' isProgressHidden and visualStudioVersion.
    ''' </summary>
    Private NotInheritable Class ConversionState
        Public pendingWarnings As Integer
        Public needsUpdate As Boolean
        Public percentComplete As Integer
        Public isProgressHidden As Boolean = False
        Public visualStudioVersion As VisualStudioVersionEnum
    End Class

    ''' <summary>
    ''' Pairs a version with its project list. As a Structure it is copied by value, but every copy
    ''' shares the same ArrayList.
    ''' </summary>
    Private Structure VersionGroup
        Public VisualStudioVersion As VisualStudioVersionEnum
        Public Projects As ArrayList
    End Structure

End Class
