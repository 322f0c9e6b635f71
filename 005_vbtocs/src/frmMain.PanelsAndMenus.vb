' Wires the main form's highlight panels, link labels and menu items to the actions behind them.
' Hovering over a highlight panel makes one content panel visible and hides the rest. Clicking a
' panel or link runs a conversion, options, help, purchase or web-page action. Menu items open
' child forms, compact or move the database, set target framework flags and switch between Access
' and SQL Server sessions. Most handlers wrap their work in Try and pass failures to
' HandleException, so an error never leaves the event. The recent-projects menu stores an id in
' each item's Tag, and the click handler reads an integer back through the same late-bound
' property name that SelectPanel uses.
Imports HighlightPanel
Imports System.Data.Odbc
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets six content panels to fill their container, so whichever one SelectPanel makes visible
    ''' takes the whole area. GetPanel5 is not in this list and keeps its own docking.
    ''' </summary>
    Sub DockPanelsFill()
        GetPanel12().Dock = DockStyle.Fill
        GetPanel22().Dock = DockStyle.Fill
        GetPanel1().Dock = DockStyle.Fill
        GetPanel2().Dock = DockStyle.Fill
        GetPanel3().Dock = DockStyle.Fill
        GetPanel32().Dock = DockStyle.Fill
    End Sub
    Private Sub SelectPanel(ByVal b As Object) Handles GetHighlightPanel5.MouseEntered, GetHighlightPanel6.MouseEntered, GetHighlightPanel31.MouseEntered, GetHighlightPanel3.MouseEntered, GetHighlightPanel2.MouseEntered, GetHighlightPanel4.MouseEntered
        ' The sender's key is read by a property name taken from the string table at run time
        ' (late bound). Selecting the panel that is already shown does nothing, so the visibility
        ' is not reset.
        ' Where that name (a hidden string) names no member, the key cannot be read and nothing
        ' is selected: selecting without the key would raise MouseEntered again on every change of
        ' the panels, without end.
        Try
            If _selectedPanelKey = CallByName(b, StringTable.ahu(2089391664), CallType.Get) Then Exit Sub
            _selectedPanelKey = CallByName(b, StringTable.ahu(2089391664), CallType.Get)
        Catch ex As Exception
            Exit Sub
        End Try
        ' Each branch shows one content panel, hides the others and applies Fill docking again to
        ' the one shown. The mapping is: highlight panel 6 shows Panel12, 5 shows Panel22, 4 shows
        ' Panel1, 3 shows Panel2, 2 shows Panel3 and 31 shows Panel32. GetPanel5 is hidden in
        ' every branch.
        If b.Equals(GetHighlightPanel6()) Then
            GetPanel12().Visible = True : GetPanel1().Visible = False : GetPanel2().Visible = False : GetPanel22().Visible = False : GetPanel3().Visible = False : GetPanel12().Dock = DockStyle.Fill : GetPanel5().Visible = False : GetPanel32().Visible = False
        ElseIf b.Equals(GetHighlightPanel5()) Then
            GetPanel22().Visible = True : GetPanel1().Visible = False : GetPanel2().Visible = False : GetPanel3().Visible = False : GetPanel12().Visible = False : GetPanel22().Dock = DockStyle.Fill : GetPanel5().Visible = False : GetPanel32().Visible = False
        ElseIf b.Equals(GetHighlightPanel4()) Then
            GetPanel1().Visible = True : GetPanel22().Visible = False : GetPanel2().Visible = False : GetPanel12().Visible = False : GetPanel3().Visible = False : GetPanel1().Dock = DockStyle.Fill : GetPanel32().Visible = False : GetPanel5().Visible = False
        ElseIf b.Equals(GetHighlightPanel3()) Then
            GetPanel2().Visible = True : GetPanel1().Visible = False : GetPanel22().Visible = False : GetPanel3().Visible = False : GetPanel12().Visible = False : GetPanel5().Visible = False : GetPanel2().Dock = DockStyle.Fill : GetPanel32().Visible = False
        ElseIf b.Equals(GetHighlightPanel2()) Then
            GetPanel3().Visible = True : GetPanel2().Visible = False : GetPanel1().Visible = False : GetPanel22().Visible = False : GetPanel12().Visible = False : GetPanel3().Dock = DockStyle.Fill : GetPanel5().Visible = False : GetPanel32().Visible = False
        ElseIf b.Equals(GetHighlightPanel31()) Then
            GetPanel3().Visible = False : GetPanel2().Visible = False : GetPanel1().Visible = False : GetPanel22().Visible = False : GetPanel12().Visible = False : GetPanel32().Visible = True : GetPanel32().Dock = DockStyle.Fill : GetPanel5().Visible = False
        Else
            ' A sender that matches none of the six highlight panels hides every content panel and
            ' leaves the area empty.
            GetPanel12().Visible = False : GetPanel22().Visible = False : GetPanel2().Visible = False : GetPanel3().Visible = False : GetPanel1().Visible = False : GetPanel5().Visible = False : GetPanel32().Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Every click opens another snippet converter window, because ShowSnippetConverter creates a
    ''' new form on each call.
    ''' </summary>
    Private Sub ShowSnippetConverterOnSelect(ByVal b As Object) Handles GetHighlightPanel31.MouseClicked
        ShowSnippetConverter()
    End Sub
    ''' <summary>
    ''' ShowLicenseIfNeeded runs before ConvertProject. The same order is kept for link 52, which
    ''' starts the same conversion.
    ''' </summary>
    Private Sub OnConvertProjectPanelClicked(ByVal b As Object) Handles GetHighlightPanel5.MouseClicked
        ShowLicenseIfNeeded()
        modVbtocs.ConvertProject()
    End Sub
    Private Sub OnConversionOptionsPanelClicked(ByVal b As Object) Handles GetHighlightPanel3.MouseClicked
        modVbtocs.ChangeConversionOptions()
    End Sub
    ''' <summary>
    ''' Same order as the single-project handler, for the multiple-project conversion. Link 3
    ''' repeats it.
    ''' </summary>
    Private Sub OnConvertMultipleProjectsPanelClicked(ByVal b As Object) Handles GetHighlightPanel6.MouseClicked
        ShowLicenseIfNeeded()
        modVbtocs.ConvertMultipleProjects()
    End Sub
    ''' <summary>
    ''' Highlight panel 4 and link labels 22 and 12 all lead to BuyProgram.
    ''' </summary>
    Private Sub RunXxAction(ByVal b As Object) Handles GetHighlightPanel4.MouseClicked
        modVbtocs.BuyProgram()
    End Sub
    Private Sub ShowHelpOnSelect(ByVal b As Object) Handles GetHighlightPanel2.MouseClicked
        ShowHelpTopics()
    End Sub
    ''' <summary>
    ''' Link labels 42, 2, 32 and 46 and highlight panel 3 all open the conversion options.
    ''' </summary>
    Private Sub OnFirstLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel42.LinkClicked
        modVbtocs.ChangeConversionOptions()
    End Sub
    Private Sub OnSecondLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel2.LinkClicked
        modVbtocs.ChangeConversionOptions()
    End Sub
    Private Sub OnThirdLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel32.LinkClicked
        modVbtocs.ChangeConversionOptions()
    End Sub
    Private Sub OnFourthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel4.LinkClicked
        ShowHelpTopics()
    End Sub
    Private Sub OnFifthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel5.LinkClicked
        ' Link 5 and menu item 9 share RunAuAction, so both open the same string-table page.
        RunAuAction()
    End Sub
    Private Sub OnSixthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel6.LinkClicked
        ' Opens a page from its own string-table entry, which is a different entry from the ones
        ' RunAuAction and the menu item 13 handler use.
        modVbtocs.OpenWebPage(StringTable.ahu(2089391654))
    End Sub
    Private Sub OnSeventhLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel22.LinkClicked
        modVbtocs.BuyProgram()
    End Sub
    Private Sub OnEighthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel1.LinkClicked
        modVbtocs.UnlockProgram()
    End Sub
    Private Sub OnNinthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel52.LinkClicked
        ShowLicenseIfNeeded()
        modVbtocs.ConvertProject()
    End Sub
    Private Sub OnTenthLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel3.LinkClicked
        ShowLicenseIfNeeded()
        modVbtocs.ConvertMultipleProjects()
    End Sub
    Private Sub OnEleventhLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel12.LinkClicked
        modVbtocs.BuyProgram()
    End Sub
    Private Sub OnHelpRequestedFromMenu(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem8.Click
        ShowHelpTopics()
    End Sub
    ''' <summary>
    ''' Only opens a page from the string table. The move-database dialog is opened from menu item
    ''' 57.
    ''' </summary>
    Private Sub OnMoveDatabaseMenuClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem13.Click
        modVbtocs.OpenWebPage(StringTable.ahu(2089391732))
    End Sub
    Private Sub OnSnippetConverterMenuClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem9.Click
        RunAuAction()
    End Sub
    ''' <summary>
    ''' Opens the help file named in the string table at its table of contents, with this form as
    ''' owner. Highlight panel 2, link 4 and menu item 8 all use it.
    ''' </summary>
    Private Sub ShowHelpTopics()
        Try
            ' A failure to open the help file is reported through HandleException instead of being
            ' passed on.
            Help.ShowHelp(Me, StringTable.ahu(2089391696), HelpNavigator.TableOfContents)
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub RunAuAction()
        modVbtocs.OpenWebPage(StringTable.ahu(2089391800))
    End Sub
    Private Sub OnEditNoteTypesClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem52.Click
        Try
            ' Show is modeless: it returns at once, and the form is not disposed here. A modeless
            ' Windows Forms form is disposed when the user closes it.
            Dim frm As New frmEditNoteTypes
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnEditProblemTypesClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem53.Click
        Try
            Dim frm As New frmEditProblemTypes
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnEditCompilerErrorTypesClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem54.Click
        Try
            Dim frm As New frmEditCompilerErrorTypes
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnCompactDatabaseClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem56.Click
        ShowCompactDatabaseDialog()
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the dialog closes. A form shown modally is only hidden on close, not
    ''' disposed, so Dispose is called straight after.
    ''' </summary>
    Private Sub ShowCompactDatabaseDialog()
        Try
            Dim frm As New frmCompactDatabase
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same modal open, wait and dispose sequence as ShowCompactDatabaseDialog.
    ''' </summary>
    Private Sub OnCreateCleanProjectClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetFirstMenuItem.Click
        Try
            Dim frm As New frmCreateVbtocsClean
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnSplitterMoved(ByVal b As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles GetSplitPanel.SplitterMoved
        ResizePanelsToSplitter()
    End Sub
    ''' <summary>
    ''' Keeps the left flow panel one pixel narrower than the splitter distance, and each highlight
    ''' panel 10 pixels narrower than the flow panel. With a SplitterDistance of 200, the flow panel
    ''' becomes 199 wide and each highlight panel 189. Invalidate followed by Refresh repaints a
    ''' panel at once. DoEvents lets pending messages run between panels, so the list redraws while
    ''' the splitter is dragged.
    ''' </summary>
    Private Sub ResizePanelsToSplitter()
        GetFlowLayoutPanel1().Width = GetSplitPanel().SplitterDistance - 1
        Dim ap() As HighlightPanel.HighlightPanel = New HighlightPanel.HighlightPanel() {GetHighlightPanel5(), GetHighlightPanel4(), GetHighlightPanel31(), GetHighlightPanel3(), GetHighlightPanel2(), GetHighlightPanel6()}
        For Each HP As HighlightPanel.HighlightPanel In ap
            HP.Width = GetFlowLayoutPanel1().Width - 10
            HP.Invalidate()
            HP.Refresh()
            Application.DoEvents()
        Next
        GetFlowLayoutPanel1().Refresh()
        Application.DoEvents()
    End Sub
    Private Sub OnFormResize(ByVal b As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    ''' <summary>
    ''' Sets IsTrialVersion to True and then enables the admin menus. Menu item nine sets the flag
    ''' to False and disables them.
    ''' </summary>
    Private Sub OnEnableAppFlagClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetEighthMenuItem.Click
        ModCommon.IsTrialVersion = True
        EnableAdminMenus()
    End Sub
    Private Sub OnDisableAppFlagClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetNinthMenuItem.Click
        ModCommon.IsTrialVersion = False
        DisableAdminMenus()
    End Sub
    ''' <summary>
    ''' Menu items 11 to 14 each copy their Checked state into one ModCommon framework flag. None of
    ''' these handlers clears the other flags, so several can be True at once.
    ''' </summary>
    Private Sub OnDotNet11Changed(ByVal b As Object, ByVal e As System.EventArgs) Handles GetEleventhMenuItem.CheckedChanged
        ModCommon.DotNet11 = GetEleventhMenuItem().Checked
    End Sub
    Private Sub OnDotNet20Changed(ByVal b As Object, ByVal e As System.EventArgs) Handles GetTwelfthMenuItem.CheckedChanged
        ModCommon.DotNet20 = GetTwelfthMenuItem().Checked
    End Sub
    Private Sub OnDotNet35Changed(ByVal b As Object, ByVal e As System.EventArgs) Handles GetThirteenthMenuItem.CheckedChanged
        ModCommon.DotNet35 = GetThirteenthMenuItem().Checked
    End Sub
    Private Sub OnDotNet40Changed(ByVal b As Object, ByVal e As System.EventArgs) Handles GetFourteenthMenuItem.CheckedChanged
        ModCommon.DotNet40 = GetFourteenthMenuItem().Checked
    End Sub
    Private Sub OnMoveDatabaseClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem57.Click
        ShowMoveDatabaseDialog()
    End Sub
    Private Sub ShowMoveDatabaseDialog()
        Try
            Dim frm As New frmMoveDatabaseFile
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnCopyAccessToSqlServerClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetSixthMenuItem.Click
        Try
            Dim frm As New frmCopyAccessToSqlServer
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnConversionClientClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetSeventeenthMenuItem.Click
        Try
            Dim frm As New frmConversionClient
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnLaunchShellClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetSixteenthMenuItem.Click
        ' The statement runs only when IsSqlServer is set. Otherwise a warning box is shown.
        If ApplicationSettings.IsSqlServer Then
            ModOleDb.ExecSql(StringTable.ahu(2089391857))
        Else
            MsgBox(StringTable.ahu(2089391829), MsgBoxStyle.Exclamation, StringTable.ahu(2089369247))
        End If
    End Sub
    Private Sub OnClearSettingsClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetFifteenthMenuItem.Click
        Try
            ApplicationSettings.ClearSettings()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnExceptionsClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetEighteenthMenuItem.Click
        Try
            Dim frm As New frmExceptions
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnEvaluateTargetTypesClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetNineteenthMenuItem.Click
        Try
            Dim frm As New frmEvaluateTargetTypes
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnRefreshClick(ByVal b As Object, ByVal e As System.EventArgs)
        GetFlowLayoutPanel1().Refresh()
    End Sub
    ''' <summary>
    ''' Runs each time the recent-projects menu opens, so the list matches the database at that
    ''' moment. The five fixed items are blanked and hidden first, then filled in row order. With
    ''' three rows, items 24 to 26 are shown and 27 and 28 stay hidden. The argument 5 matches the
    ''' five slots in ap. A sixth row would index past the array and go to HandleException.
    ''' </summary>
    Private Sub PopulateRecentProjectMenus(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem23.DropDownOpening
        Try
            Dim ol(4) As ToolStripMenuItem
            ol(0) = GetMenuItem24() : ol(1) = GetMenuItem25() : ol(2) = GetMenuItem26() : ol(3) = GetMenuItem27() : ol(4) = GetMenuItem28()
            Dim ap() As ToolStripMenuItem = ol
            For Each lbl As ToolStripMenuItem In ap
                lbl.Text = String.Empty
                lbl.Visible = False
            Next
            Dim i As Int32 = 0
            Dim Nme As Int32
            Dim projectName As String
            For Each dr As DataRow In ModDatabase.GetMostRecentlyConvertedProjects(5)
                Nme = CInt(dr.Item(0))
                projectName = CType(dr.Item(1), String)
                ' Column 0 is read as an integer id and column 1 as the caption. A null or
                ' non-numeric value throws and is reported by HandleException.
                ap(i).Tag = Nme
                ap(i).Text = projectName
                ap(i).Visible = True
                i += 1
            Next
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all five recent items. It reads the sender's integer through the
    ''' late-bound property and passes it as the first argument of the results form. That form opens
    ''' on its Notes view, with the Visual Studio version left undetermined. Hidden items raise no
    ''' Click, so only filled slots reach this handler.
    ''' </summary>
    Private Sub OnProjectConversionResultsClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem24.Click, GetMenuItem25.Click, GetMenuItem26.Click, GetMenuItem27.Click, GetMenuItem28.Click
        Try
            Dim i As Int32 = CInt(CallByName(b, StringTable.ahu(2089391664), CallType.Get))
            Dim frm As New frmProjectConversionResults(i, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
            frm.Show()
            ' Puts back the normal cursor once the results form is shown.
            modVbtocs.MouseNormal()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnRecentlyConvertedProjectsClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem30.Click
        Try
            Dim frm As New frmRecentlyConvertedProjects
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnShowHelpLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel46.LinkClicked
        modVbtocs.ChangeConversionOptions()
    End Sub
    Private Sub OnSnippetConverterLinkClicked(ByVal b As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles GetLinkLabel44.LinkClicked
        ShowSnippetConverter()
    End Sub
    ''' <summary>
    ''' Highlight panel 31, link 44 and menu item 47 all call this, and each call opens a separate
    ''' modeless window.
    ''' </summary>
    Private Sub ShowSnippetConverter()
        Try
            Dim frm As New frmSnippetConverter
            frm.Show()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub OnSnippetConverterButtonClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetMenuItem47.Click
        ShowSnippetConverter()
    End Sub
    Private Sub OnCompileExecutablesClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetTwentyFirstMenuItem.Click
        modVbtocs.CompileExecutables()
    End Sub
    Private Sub OnLocalSqlServerClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetFourthMenuItem.Click
        modVbtocs.MouseBusy()
        ' Menu items four and five act as a pair of database sources. IsSqlServerLocal is True for the fourth
        ' item and False for the fifth. The flag is set before the session attempt, so the session
        ' starts against the newly chosen source.
        If GetFourthMenuItem().Checked Then
            ApplicationSettings.IsSqlServerLocal = True
            ' On failure, only this item's check is cleared. The fifth item keeps its state, and
            ' IsSqlServerLocal stays True.
            If Not ModDatabase.SwitchToSqlServer() = True Then
                GetFourthMenuItem().Checked = False
            Else
                ' On success, the other SQL Server item is unchecked, so at most one of the pair
                ' stays checked after a switch that succeeds.
                GetFifthMenuItem().Checked = False
            End If
        Else
            ' Unchecking tries a session with IsSqlServerLocal unchanged. If that fails, the check is put back.
            If Not ModDatabase.SwitchToAccess() = True Then
                GetFourthMenuItem().Checked = True
            End If
        End If
        ' SaveSettings runs on every path, whether or not the session started.
        ApplicationSettings.SaveSettings()
        modVbtocs.MouseNormal()
    End Sub
    Private Sub OnSharedSqlServerClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetFifthMenuItem.Click
        modVbtocs.MouseBusy()
        ' Mirror of the handler above, with IsSqlServerLocal set to False for this source.
        If GetFifthMenuItem().Checked Then
            ApplicationSettings.IsSqlServerLocal = False
            If Not ModDatabase.SwitchToSqlServer() = True Then
                GetFifthMenuItem().Checked = False
            Else
                GetFourthMenuItem().Checked = False
            End If
        Else
            ' Unchecking switches to Access and leaves IsSqlServerLocal at False. On failure, the
            ' check is put back, so the menu still shows this SQL Server source as chosen.
            If Not ModDatabase.SwitchToAccess() = True Then
                GetFifthMenuItem().Checked = True
            End If
        End If
        ApplicationSettings.SaveSettings()
        modVbtocs.MouseNormal()
    End Sub
    Private Sub OnAddVbFilesToProjectsClick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetTwentiethMenuItem.Click
        Try
            Dim frm As New frmAddVBFilesToProjects
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As System.Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each tick calls StartHelperProcess, so it runs again on every interval while the timer is
    ''' enabled.
    ''' </summary>
    Private Sub OnStatusTimerTick(ByVal b As Object, ByVal e As System.EventArgs) Handles GetStatusTimer.Tick
        StartHelperProcess()
    End Sub
End Class
