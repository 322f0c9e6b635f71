' Drives the main window's startup, menu commands and shutdown. On Load it reads settings, checks
' installed tools, turns command-line arguments into a shared command queue, opens the database,
' sets menus and title for trial or full mode, starts a helper process and sizes the layout from
' measured text. Each time the window is activated it refreshes the title and registration labels
' and handles the head of the queue. Menu handlers show the license dialog where needed and then
' hand off to modVbtocs. Closing saves settings, closes the database and writes a marker file
' while the helper runs.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ShowLicenseIfNeeded blocks until its modal dialog closes, and only then does the conversion
    ''' start.
    ''' </summary>
    Private Sub OnConvertProjectMenuClick(sender As Object, e As EventArgs) Handles GetMenuItem5.Click
        ShowLicenseIfNeeded()
        modVbtocs.ConvertProject()
    End Sub

    Private Sub OnConvertMultipleProjectsMenuClick(sender As Object, e As EventArgs) Handles GetMenuItem6.Click
        ShowLicenseIfNeeded()
        modVbtocs.ConvertMultipleProjects()
    End Sub

    Private Sub OnConversionOptionsMenuClick(sender As Object, e As EventArgs) Handles GetMenuItem7.Click
        modVbtocs.ChangeConversionOptions()
    End Sub

    Private Sub OnFourthModeClick(sender As Object, e As EventArgs) Handles GetMenuItem10.Click
        modVbtocs.BuyProgram()
    End Sub

    Private Sub OnFifthModeClick(sender As Object, e As EventArgs) Handles GetMenuItem11.Click
        modVbtocs.UnlockProgram()
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles GetMenuItem2.Click
        Try
            ' Answering No leaves the window open; Yes goes on to Application.Exit, which raises
            ' FormClosing, so settings are saved and the database is closed there.
            If MsgBox(StringTable.GetString(2089391484), MsgBoxStyle.YesNo, StringTable.GetString(2089391447)) = MsgBoxResult.No Then
                Return
            End If
            ' The inner Try swallows any error from Exit itself, so EndProgram below runs only
            ' when the prompt or its string lookups throw.
            Try
                Application.Exit()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            modVbtocs.EndProgram()
        End Try
    End Sub

    Private Sub OnSixthModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        modVbtocs.ConvertProject()
    End Sub

    Private Sub OnSeventhModeClick(sender As Object, e As EventArgs)
        ShowLicenseIfNeeded()
        modVbtocs.ConvertMultipleProjects()
    End Sub

    Private Sub OnEighthModeClick(sender As Object, e As EventArgs)
        modVbtocs.ChangeConversionOptions()
    End Sub

    Private Sub OnNinthModeClick(sender As Object, e As EventArgs)
        modVbtocs.BuyProgram()
    End Sub

    Private Sub OnTenthModeClick(sender As Object, e As EventArgs)
        modVbtocs.UnlockProgram()
    End Sub

    Private Sub OnAboutClick(sender As Object, e As EventArgs) Handles GetMenuItem12.Click
        Try
            Dim aboutForm As New frmAbout()
            aboutForm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Activated fires at startup and again whenever focus returns to the window, such as after a
    ''' modal dialog closes, so registration changes and queued commands are picked up then.
    ''' </summary>
    Private Sub OnSettingsRefresh(sender As Object, e As EventArgs) Handles Me.Activated
        UpdateTitle()
        ' When the program is not registered, only the link is shown; the two labels keep whatever
        ' text they already had.
        If ApplicationSettings.Registered Then
            GetLabel4.Text = ApplicationSettings.RegistrationName
            GetLabel2.Text = ApplicationSettings.OrganizationName
            GetLinkLabel12.Visible = False
        Else
            GetLinkLabel12.Visible = True
        End If
        If _isInitialized Then
            _isInitialized = False
        End If
        ' At most one queued item is handled per activation.
        ProcessQueuedItem()
    End Sub

    ''' <summary>
    ''' Everything runs in one Try: if saving settings fails, the database is not closed and no
    ''' marker is written. Errors are swallowed and e.Cancel is never set, so closing always goes
    ''' ahead.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ApplicationSettings.SaveSettings()
            ModOleDb.CloseDatabase()
            WriteProcessMarker()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WriteProcessMarker()
        Try
            ' Uses the same process name that StartHelperProcess checks; the marker is written
            ' only while such a process is running.
            Dim processes As Process() = Process.GetProcessesByName(StringTable.GetString(2089391428))
            If processes.Length > 0 Then
                Dim markerPath As String = ModCommon.CommonApplicationDataPath() & StringTable.GetString(2089391539)
                ' A StreamWriter opened on a path overwrites any existing file, so the marker ends
                ' up holding a single empty line.
                Dim writer As New StreamWriter(markerPath)
                writer.WriteLine()
                writer.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshBlendFill()
        ' Paints a horizontal gradient from NAV_COLOR to white, and Refresh repaints the panel at
        ' once.
        GetBlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, modVbtocs.NAV_COLOR, Color.White)
        GetBlendPanel2.Refresh()
    End Sub

    ''' <summary>
    ''' This handles Load, and the whole sequence sits in one Try. A failure at any step
    ''' skips every later step, including the database open and the layout, and is reported
    ''' through HandleException.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim splitterDistance As Integer
        Dim g As Graphics
        Dim rightEdge, panelWidth As Integer
        Dim nagScreen As frmNagScreen
        Try
            ' Settings load before ParseCommandLine, so a command-line database switch overrides
            ' the stored choice, and the SaveSettings call below writes it back.
            ApplicationSettings.LoadSettings()
            ModCommon.CreateDirectoryIfNeeded(ModCommon.CommonApplicationDataPath())
            ModCommon.DetectVisualStudioVersionsInstalled()
            ModCommon.DetectDotNetFrameworkVersionsInstalled()
            ModCommon.DetectCompilerPaths()
            DockPanelsFill()
            ParseCommandLine()
            GetLinkLabel12.Left = ClientSize.Width - GetLinkLabel12.Width - 10
            RefreshBlendFill()
            GetPanel5.Visible = True
            GetPanel22.Visible = False
            GetPanel1.Visible = False
            GetPanel2.Visible = False
            GetPanel3.Visible = False
            GetPanel12.Visible = False
            GetPanel32.Visible = False
            GetPanel5.Dock = DockStyle.Fill
            GetLabel1.Text = StringTable.GetString(2089375772) & ModCommon.ProgramVersion
            ' The menu checks are set only in SQL Server mode; otherwise both keep their designer
            ' state.
            If ApplicationSettings.IsSqlServer Then
                If ApplicationSettings.IsSqlServerLocal Then
                    GetFourthMenuItem.Checked = True
                    GetFifthMenuItem.Checked = False
                Else
                    GetFourthMenuItem.Checked = False
                    GetFifthMenuItem.Checked = True
                End If
            End If
            modVbtocs.DetectProductEdition()
            ModOleDb.OpenDatabase()
            ' LastRunDate only moves forward: a stored date later than now is left as it is before
            ' saving.
            If Now > ApplicationSettings.LastRunDate Then
                ApplicationSettings.LastRunDate = Now
            End If
            ApplicationSettings.SaveSettings()
            ShowLicenseIfNeeded()
            GetMenuItem51.Visible = False
            modVbtocs.LoadCodeSamples()
            ' Trial status must be known here, before the branch below and before UpdateTitle runs
            ' inside EnableAdminMenus or DisableAdminMenus.
            ModCommon.DetermineIfTrialVersion()
            If ModCommon.IsTrialVersion Then
                nagScreen = New frmNagScreen()
                nagScreen.ShowDialog()
                EnableAdminMenus()
            Else
                DisableAdminMenus()
            End If
            GetLabel2.Text = ApplicationSettings.OrganizationName
            GetLabel4.Text = ApplicationSettings.RegistrationName
            StartHelperProcess()
            modVbtocs.ProblemTypeRows = modVbtocs.GetProblemTypes()
            ' The starting size is 900 by 600; the width may grow below, and the height is then
            ' recomputed from it.
            Me.Height = 600
            Me.Width = 900
            GetLabel1.Top = GetLabel6.Top + GetLabel6.Height + 5
            g = Me.CreateGraphics()
            ' Label1 starts half the measured sample-string width to the right of Label6.
            GetLabel1.Left = CInt(GetLabel6.Left + g.MeasureString(StringTable.GetString(2089373858), GetLabel1.Font).Width / 2)
            GetLabel5.Top = GetLabel6.Top
            GetLabel4.Top = GetLabel6.Top
            GetLinkLabel12.Top = GetLabel6.Top
            GetLabel3.Top = GetLabel1.Top
            GetLabel2.Top = GetLabel1.Top
            GetLabel2.Left = GetLabel4.Left
            ' The header height is Label1's bottom plus 10 pixels, and the split panel sits one
            ' pixel below the header.
            GetBlendPanel2.Height = GetLabel1.Top + GetLabel1.Height + 10
            GetSplitPanel.Top = GetBlendPanel2.Top + GetBlendPanel2.Height + 1
            splitterDistance = GetSplitPanel.SplitterDistance
            ' The needed width is the widest panel title, plus the icon width, plus four times the
            ' sample-string width. The splitter only moves right here: with a current distance of
            ' 200, a need of 260 gives 260, while a need of 180 leaves 200.
            panelWidth = CInt(MeasureHighlightPanels() + GetHighlightPanel5.Icon.Width + g.MeasureString(StringTable.GetString(2089373858), GetHighlightPanel5.TitleFont).Width * 4)
            If panelWidth > splitterDistance Then
                GetSplitPanel.SplitterDistance = panelWidth
            End If
            ResizePanelsToSplitter()
            GetPictureBox4.Width = GetLabel14.Width
            GetLabel51.AutoSize = False
            GetLabel51.Width = GetLabel14.Width
            GetLabel51.Height = GetLabel51.GetPreferredSize(GetLabel51.Size).Height
            rightEdge = Integer.MinValue
            ' This is Label162's right edge in form coordinates; if it exceeds the form width, the
            ' form widens to fit.
            rightEdge = modVbtocs.AbsoluteX(GetLabel162) + GetLabel162.Width
            If rightEdge > Me.Width Then
                Me.Width = rightEdge
            End If
            ' Keeps a 3:2 ratio: a width of 900 gives a height of 600, and a width of 1050 gives
            ' 700.
            Me.Height = CInt(Me.Width / 1.5)
            ' Seven times the measured string height is reserved below the split panel.
            GetSplitPanel.Height = CInt(ClientSize.Height - GetStatusBar.Height - GetBlendPanel2.Height - g.MeasureString(StringTable.GetString(2089373858), GetHighlightPanel5.Font).Height * 7)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the license dialog modally on every call while LicenseAgreed is false; callers carry
    ''' on once it closes.
    ''' </summary>
    Private Sub ShowLicenseIfNeeded()
        If Not ApplicationSettings.LicenseAgreed Then
            Dim licenseForm As New frmLicense()
            licenseForm.ShowDialog()
        End If
    End Sub

    Private Sub StartHelperProcess()
        Try
            Dim processes As Process() = Process.GetProcessesByName(StringTable.GetString(2089391428))
            ' The helper starts only when no process by that name is running, so a later launch
            ' does not start a second copy. Any failure is ignored and startup continues.
            If processes.Length = 0 Then
                Dim exePath As String = ModCommon.ApplicationStartupPath() & StringTable.GetString(2089391524)
                Dim startInfo As New ProcessStartInfo(exePath)
                ' CreateNoWindow takes effect only when UseShellExecute is false, which also makes
                ' the path start directly as an executable.
                startInfo.CreateNoWindow = True
                startInfo.UseShellExecute = False
                Process.Start(startInfo)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called in trial mode. It shows MenuItem10 and MenuItem11 (whose handlers above buy and
    ''' unlock), their separator and the link label, then rebuilds the title.
    ''' </summary>
    Private Sub EnableAdminMenus()
        GetMenuItem11.Visible = True
        GetMenuItem10.Visible = True
        GetSeparator3.Visible = True
        GetLinkLabel12.Visible = True
        UpdateTitle()
    End Sub

    Private Sub DisableAdminMenus()
        GetMenuItem11.Visible = False
        GetMenuItem10.Visible = False
        GetSeparator3.Visible = False
        ' HighlightPanel4 is removed from the flow panel rather than hidden, so the flow layout
        ' closes its gap; the check keeps repeated calls harmless.
        If GetFlowLayoutPanel1.Controls.Contains(GetHighlightPanel4) Then
            GetFlowLayoutPanel1.Controls.Remove(GetHighlightPanel4)
        End If
        GetLinkLabel12.Visible = False
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Returns the widest title width in pixels among six highlight panels, each measured in its
    ''' own title font. On error it reports the exception and falls back to GetHighlightPanel5's
    ''' width.
    ''' </summary>
    Private Function MeasureHighlightPanels() As Integer
        Dim result As Integer
        Dim g As Graphics
        Dim maxWidth, titleWidth As Integer
        Try
            maxWidth = Integer.MinValue
            g = Me.CreateGraphics()
            ' The array holds six panels, so maxWidth is always replaced by a measured width.
            Dim panels(5) As HighlightPanel.HighlightPanel
            panels(0) = GetHighlightPanel5
            panels(1) = GetHighlightPanel6
            panels(2) = GetHighlightPanel3
            panels(3) = GetHighlightPanel2
            ' HighlightPanel4 is measured even after DisableAdminMenus has taken it out of the
            ' flow panel, because Load calls that first.
            panels(4) = GetHighlightPanel4
            panels(5) = GetHighlightPanel31
            For Each panel As HighlightPanel.HighlightPanel In panels
                titleWidth = CInt(g.MeasureString(panel.Title, panel.TitleFont).Width)
                If titleWidth > maxWidth Then
                    maxWidth = titleWidth
                End If
            Next
            result = maxWidth
        Catch ex As Exception
            HandleException(ex)
            result = GetHighlightPanel5.Width
        End Try
        Return result
    End Function

    Private Sub ProcessQueuedItem()
        If modVbtocs.Commands.Count = 0 Then
            Return
        End If
        ' Peek leaves the item on the queue; here only the Case Else branch removes it.
        Dim item As Command = modVbtocs.Commands.Peek()
        ' Only one item name triggers an action; the dialog it opens takes the item off the queue
        ' and reads its group name. Any other item is dropped without effect.
        Select Case item.Keyword
            Case StringTable.GetString(2089391503)
                modVbtocs.ConvertMultipleProjects()
            Case Else
                modVbtocs.Commands.Dequeue()
        End Select
    End Sub

    Private Sub ParseCommandLine()
        ' Element 0 is the program path, so the loop starts at 1. With no arguments it runs zero
        ' times, leaving the queue empty and HasCommandLineArguments unchanged.
        Dim args As String() = Environment.GetCommandLineArgs()
        ' Each call replaces any earlier queue with a fresh one.
        modVbtocs.Commands = New Queue(Of Command)()
        Dim arg As String
        Dim item As Command
        For index As Integer = 1 To args.Length - 1
            modVbtocs.HasCommandLineArguments = True
            ' Each argument is upper-cased and split on a separator, so one argument can carry
            ' several parts. If two database switches arrive in one argument, both are applied in
            ' order and the later one wins.
            arg = args(index).ToUpper()
            For Each part As String In Split(arg, StringTable.GetString(2089374085))
                Select Case part.ToUpper()
                    Case StringTable.GetString(2089391608)
                        ApplicationSettings.IsSqlServer = True
                    Case StringTable.GetString(2089391598)
                        ApplicationSettings.IsSqlServer = False
                    ' Any part that is not one of the two database switches becomes a queued
                    ' Command, in argument order.
                    Case Else
                        item = New Command(part)
                        modVbtocs.Commands.Enqueue(item)
                End Select
            Next
        Next
    End Sub

    Private Sub UpdateTitle()
        Try
            ' The title is rebuilt from scratch on each call, so the trial or full suffix added
            ' below never piles up.
            Text = ModCommon.Program & StringTable.GetString(2089391585) & ModCommon.ProgramVersion & StringTable.GetString(2089402756)
            If ModCommon.IsTrialVersion Then
                Text = Text & StringTable.GetString(2089376300)
            Else
                Text = Text & StringTable.GetString(2089391569)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
