Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents moveDatabaseMenuItem As ToolStripMenuItem
    Friend WithEvents createCleanDatabaseMenuItem As ToolStripMenuItem
    Friend WithEvents separator6 As ToolStripSeparator
    Friend WithEvents useSqlServerMenuItem As ToolStripMenuItem
    Friend WithEvents useSqlServerLocalMenuItem As ToolStripMenuItem
    Friend WithEvents useSqlServerRemoteMenuItem As ToolStripMenuItem
    Friend WithEvents copyToSqlServerMenuItem As ToolStripMenuItem
    Friend WithEvents separator5 As ToolStripSeparator
    Friend WithEvents setVersionTypeMenuItem As ToolStripMenuItem
    Friend WithEvents trialVersionMenuItem As ToolStripMenuItem
    Friend WithEvents fullVersionMenuItem As ToolStripMenuItem
    Friend WithEvents netVersionsInstalledMenuItem As ToolStripMenuItem
    Friend WithEvents version1MenuItem As ToolStripMenuItem
    Friend WithEvents version2MenuItem As ToolStripMenuItem
    Friend WithEvents version3MenuItem As ToolStripMenuItem
    Friend WithEvents version4MenuItem As ToolStripMenuItem
    Friend WithEvents clearRegistryMenuItem As ToolStripMenuItem
    Friend WithEvents separator7 As ToolStripSeparator
    Friend WithEvents clearMenuItem As ToolStripMenuItem
    Friend WithEvents startClientMenuItem As ToolStripMenuItem
    Friend WithEvents separator8 As ToolStripSeparator
    Friend WithEvents viewExceptionsMenuItem As ToolStripMenuItem
    Friend WithEvents evaluateTargetTypesMenuItem As ToolStripMenuItem
    Friend WithEvents addVbFilesMenuItem As ToolStripMenuItem
    Friend WithEvents separator13 As ToolStripSeparator
    Friend WithEvents compileExecutablesMenuItem As ToolStripMenuItem
    Friend WithEvents trackerTimer As System.Windows.Forms.Timer

    Private Sub OnFirstModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        ProjectHelpers.OpenProjectFile()
    End Sub

    Private Sub OnSecondModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        ProjectHelpers.ShowProjectGroupDialog()
    End Sub

    Private Sub OnThirdModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.ShowOptions()
    End Sub

    Private Sub OnFourthModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.OpenHelpPage()
    End Sub

    Private Sub OnFifthModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.ShowRegistrationDialog()
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs)
        Try
            ' Answering No leaves the application running.
            If MsgBox(StringTable.GetString(2089391484), MsgBoxStyle.YesNo, StringTable.GetString(2089391447)) = MsgBoxResult.No Then
                Return
            End If
            ' An error from Application.Exit is swallowed here, so it never reaches the outer
            ' fallback.
            Try
                Application.Exit()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' The fallback runs only when confirming failed, for example when the message box
            ' or a string lookup threw.
            ProjectHelpers.ExitApplication()
        End Try
    End Sub

    Private Sub OnSixthModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        ProjectHelpers.OpenProjectFile()
    End Sub

    Private Sub OnSeventhModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        ProjectHelpers.ShowProjectGroupDialog()
    End Sub

    Private Sub OnEighthModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.ShowOptions()
    End Sub

    Private Sub OnNinthModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.OpenHelpPage()
    End Sub

    Private Sub OnTenthModeClick(sender As Object, e As EventArgs)
        ProjectHelpers.ShowRegistrationDialog()
    End Sub

    Private Sub OnAboutClick(sender As Object, e As EventArgs)
        Try
            Dim aboutForm As New frmAbout()
            aboutForm.Show()
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    Private Sub OnSettingsRefresh(sender As Object, e As EventArgs) Handles Me.Activated
        UpdateTitle()
        If AppSettings.IsRegistered Then
            Label4.Text = AppSettings.RegisteredUser
            Label2.Text = AppSettings.RegisteredCompany
            LinkLabel12.Visible = False
        Else
            LinkLabel12.Visible = True
        End If
        If _isInitialized Then
            _isInitialized = False
        End If
        ' Each activation takes at most one queued command-line item. Later items wait for
        ' later activations.
        ProcessQueuedItem()
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' SaveSettings, CloseDatabase and WriteProcessMarker share one Try. If an earlier step
        ' throws, the later steps do not run. Errors are swallowed, so closing is never
        ' cancelled.
        Try
            AppSettings.SaveSettings()
            ProjectStore.CloseDatabase()
            WriteProcessMarker()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WriteProcessMarker()
        Try
            Dim processes As Process() = Process.GetProcessesByName(StringTable.GetString(2089391428))
            ' The marker file is written only while a process with this name is running. It
            ' holds a single empty line and replaces any existing file at that path.
            If processes.Length > 0 Then
                Dim markerPath As String = VsToolHelpers.GetWorkDirectory() & StringTable.GetString(2089391539)
                Dim writer As New StreamWriter(markerPath)
                writer.WriteLine()
                writer.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshBlendFill()
        BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, ProjectHelpers.BackgroundColor, Color.White)
        ' Refresh forces a repaint so the new blend shows at once.
        BlendPanel1.Refresh()
    End Sub

    ''' <summary>
    ''' This handles Load, and the whole sequence sits in one Try. A failure at any step
    ''' silently skips every later step, including the database open and the layout.
    ''' </summary>
    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim splitterDistance As Integer
        Dim g As Graphics
        Dim rightEdge, panelWidth As Integer
        Dim nagScreen As frmNagScreen
        Try
            AppSettings.LoadSettings()
            VsToolHelpers.EnsureParentDirectory(VsToolHelpers.GetWorkDirectory())
            VsToolHelpers.DetectInstalledVersions()
            VsToolHelpers.LoadNetFrameworkRegistry()
            SystemInfo.LoadSystemInfo()
            DockPanelsFill()
            ' Command-line switches are parsed after LoadSettings so they override the stored
            ' SQL Server choice. They are parsed before OpenDatabase so the database opened
            ' follows that choice.
            ParseCommandLine()
            ' This keeps the link 10 pixels in from the right edge of the client area.
            LinkLabel12.Left = ClientSize.Width - LinkLabel12.Width - 10
            RefreshBlendFill()
            Panel5.Visible = True
            Panel22.Visible = False
            Panel1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = False
            Panel12.Visible = False
            Panel32.Visible = False
            Panel5.Dock = DockStyle.Fill
            Label1.Text = StringTable.GetString(2089375772) & VsToolHelpers.AppFolderName
            ' The menu checks are only set when SQL Server is in use. Otherwise they keep
            ' their designer state.
            If AppSettings.UseSqlServer Then
                If AppSettings.UseLocalSqlServer Then
                    useSqlServerLocalMenuItem.Checked = True
                    useSqlServerRemoteMenuItem.Checked = False
                Else
                    useSqlServerLocalMenuItem.Checked = False
                    useSqlServerRemoteMenuItem.Checked = True
                End If
            End If
            VsToolHelpers.DetectProductEdition()
            ProjectStore.OpenDatabase()
            ' LastRunDate only ever moves forward. An earlier system clock leaves the stored
            ' date unchanged.
            If Now > AppSettings.LastRunDate Then
                AppSettings.LastRunDate = Now
            End If
            ' Saving here persists LastRunDate and any SQL Server switch given on the command
            ' line.
            AppSettings.SaveSettings()
            ShowLicenseIfNeeded()
            MenuItem51.Visible = False
            ComponentHost.Initialize()
            VsToolHelpers.UpdateDebugFlag()
            If VsToolHelpers.IsReleaseBuild Then
                nagScreen = New frmNagScreen()
                nagScreen.ShowDialog()
                EnableAdminMenus()
            Else
                DisableAdminMenus()
            End If
            Label2.Text = AppSettings.RegisteredCompany
            Label4.Text = AppSettings.RegisteredUser
            StartHelperProcess()
            ProjectHelpers.RowCache = ProjectHelpers.LoadProjectRowsById()
            Me.Height = 600
            Me.Width = 900
            Label1.Top = Label6.Top + Label6.Height + 5
            g = Me.CreateGraphics()
            ' Label1 is indented from Label6 by half the measured width of the sample string.
            Label1.Left = CInt(Label6.Left + g.MeasureString(StringTable.GetString(2089373858), Label1.Font).Width / 2)
            Label5.Top = Label6.Top
            Label4.Top = Label6.Top
            LinkLabel12.Top = Label6.Top
            Label3.Top = Label1.Top
            Label2.Top = Label1.Top
            Label2.Left = Label4.Left
            BlendPanel1.Height = Label1.Top + Label1.Height + 10
            SplitPanel.Top = BlendPanel1.Top + BlendPanel1.Height + 1
            splitterDistance = SplitPanel.SplitterDistance
            ' The width is the widest panel title, plus the icon width, plus four times the
            ' measured width of the sample string.
            panelWidth = CInt(MeasureHighlightPanels() + HighlightPanel5.Icon.Width + g.MeasureString(StringTable.GetString(2089373858), HighlightPanel5.TitleFont).Width * 4)
            ' The splitter is only ever widened to fit the panels, never narrowed.
            If panelWidth > splitterDistance Then
                SplitPanel.SplitterDistance = panelWidth
            End If
            ResizePanelsToSplitter()
            PictureBox4.Width = Label14.Width
            InfoLabel.AutoSize = False
            InfoLabel.Width = Label14.Width
            InfoLabel.Height = InfoLabel.GetPreferredSize(InfoLabel.Size).Height
            rightEdge = Integer.MinValue
            rightEdge = ProjectHelpers.GetScreenX(Label162) + Label162.Width
            ' The form is widened until Label162's right edge fits inside it.
            If rightEdge > Me.Width Then
                Me.Width = rightEdge
            End If
            ' The height is kept at two thirds of the width, so a 900-pixel width gives 600.
            Me.Height = CInt(Me.Width / 1.5)
            ' Seven times the measured string width is reserved below the split panel.
            SplitPanel.Height = CInt(ClientSize.Height - StatusBar.Height - BlendPanel1.Height - g.MeasureString(StringTable.GetString(2089373858), HighlightPanel5.Font).Width * 7)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The caller carries on after the dialog closes, whatever the user chose.
    ''' </summary>
    Private Sub ShowLicenseIfNeeded()
        If Not AppSettings.LicenseAccepted Then
            Dim licenseForm As New frmLicense()
            licenseForm.ShowDialog()
        End If
    End Sub

    Private Sub StartHelperProcess()
        Try
            Dim processes As Process() = Process.GetProcessesByName(StringTable.GetString(2089391428))
            ' The helper is started only when no process with its name exists. With
            ' UseShellExecute off, the path must point at an executable file. Start failures
            ' are ignored.
            If processes.Length = 0 Then
                Dim exePath As String = ProjectHelpers.GetStartupFolder() & StringTable.GetString(2089391524)
                Dim startInfo As New ProcessStartInfo(exePath)
                startInfo.CreateNoWindow = True
                startInfo.UseShellExecute = False
                Process.Start(startInfo)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnableAdminMenus()
        MenuItem11.Enabled = True
        MenuItem10.Visible = True
        Separator3.Visible = True
        LinkLabel12.Visible = True
        UpdateTitle()
    End Sub

    Private Sub DisableAdminMenus()
        MenuItem11.Visible = False
        MenuItem10.Visible = False
        Separator3.Visible = False
        ' The Contains check means a repeated call does not try to remove the panel twice.
        If FlowLayoutPanel1.Controls.Contains(HighlightPanel4) Then
            FlowLayoutPanel1.Controls.Remove(HighlightPanel4)
        End If
        LinkLabel12.Visible = False
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Returns the widest panel title in pixels. On any error it returns HighlightPanel5's
    ''' width instead.
    ''' </summary>
    Private Function MeasureHighlightPanels() As Integer
        Dim result As Integer
        Dim g As Graphics
        Dim maxWidth, titleWidth As Integer
        Try
            maxWidth = Integer.MinValue
            g = Me.CreateGraphics()
            ' The array holds five panels, so maxWidth is always replaced by a measured width.
            Dim panels(4) As HighlightPanel.HighlightPanel
            panels(0) = HighlightPanel5
            panels(1) = HighlightPanel1
            panels(2) = HighlightPanel3
            panels(3) = HighlightPanel2
            panels(4) = HighlightPanel4
            For Each panel As HighlightPanel.HighlightPanel In panels
                titleWidth = CInt(g.MeasureString(panel.Title, panel.TitleFont).Width)
                If titleWidth > maxWidth Then
                    maxWidth = titleWidth
                End If
            Next
            result = maxWidth
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            result = HighlightPanel5.Width
        End Try
        Return result
    End Function

    Private Sub ProcessQueuedItem()
        If ProjectHelpers.PendingItems.Count = 0 Then
            Return
        End If
        Dim item As CommandItem = ProjectHelpers.PendingItems.Dequeue()
        ' Only one item name triggers an action. Any other dequeued item is dropped without
        ' effect.
        Select Case item.Name
            Case StringTable.GetString(2089391503)
                ProjectHelpers.ShowProjectGroupDialog()
        End Select
    End Sub

    Private Sub ParseCommandLine()
        Dim args As String() = Environment.GetCommandLineArgs()
        ' Each call replaces the queue, discarding anything still pending.
        ProjectHelpers.PendingItems = New Queue(Of CommandItem)()
        Dim arg As String
        Dim item As CommandItem
        ' Index 0 is skipped because it holds the program path. Any argument at all turns
        ' prompts off.
        For index As Integer = 1 To args.Length - 1
            ProjectHelpers.SuppressPrompts = True
            ' Each argument is uppercased and then split. One argument can therefore carry
            ' several tokens.
            arg = args(index).ToUpper()
            For Each part As String In Split(arg, StringTable.GetString(2089374085))
                Select Case part.ToUpper()
                    ' The two SQL Server tokens are applied in order, so the last one given
                    ' wins. Every other token is queued for ProcessQueuedItem.
                    Case StringTable.GetString(2089391608)
                        AppSettings.UseSqlServer = True
                    Case StringTable.GetString(2089391598)
                        AppSettings.UseSqlServer = False
                    Case Else
                        item = New CommandItem(part)
                        ProjectHelpers.PendingItems.Enqueue(item)
                End Select
            Next
        Next
    End Sub

    Private Sub UpdateTitle()
        Try
            ' The title is rebuilt from its pieces on every call rather than appended to. This
            ' method runs on every activation, so appending would stack the suffix again each
            ' time.
            Text = VsToolHelpers.TempFileSuffix & StringTable.GetString(2089391585) & VsToolHelpers.AppFolderName & StringTable.GetString(2089402756)
            If VsToolHelpers.IsReleaseBuild Then
                Text = Text & StringTable.GetString(2089376300)
            Else
                Text = Text & StringTable.GetString(2089391569)
            End If
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub
End Class
