Imports System.ComponentModel

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Methods"

    Private Sub LoadControlsFromOptions()
        chkImperative.Checked = AppState.ReopenLastFile
        chkDebugInfo.Checked = AppState.IsEnabled

        txtNameSpace.Text = AppState.GetNamespaceName()
        txtCode.Text = AppState.GetFullCode()
        txtTestScript.Text = AppState.GetTestScriptPath()
        txtTestFile.Text = AppState.GetTestFilePath()

        Option23.Checked = AppState.IsRecording
        Option24.Checked = AppState.IsInitialized
        Option25.Checked = AppState.HasChanges
        Option26.Checked = AppState.HasErrors
        Option27.Checked = AppState.IsBusy
        Option28.Checked = AppState.IsConnected
        Option29.Checked = AppState.IsFocused
        Amount1.Value = AppState.MaxItems
        CheckBox2.Checked = AppState.IsSorted
        CheckBox3.Checked = AppState.IsGrouped
        chkCompressBackups.Checked = AppState.CompressBackups
        ChkUseDynamic.Checked = AppState.ShowRibbon
        ChkHonorVBLineContinuations.Checked = AppState.CompactRibbon
        Option1.Checked = AppState.ShowStatusBar
        Option2.Checked = AppState.AutoSave
        Option14.Checked = AppState.StartMinimized
        Option5.Checked = AppState.ShowLineNumbers
        Option6.Checked = AppState.WordWrap
        chkEnableLogging.Checked = AppState.EnableLogging
        Option9.Checked = AppState.ShowHiddenItems
        Option11.Checked = AppState.PlaySounds
        Option15.Checked = AppState.RememberWindow
        Option12.Checked = AppState.ShowTooltips
        Option7.Checked = AppState.SpellCheck
        Option8.Checked = AppState.UseSystemFonts
        Option13.Checked = AppState.CheckUpdates
        Option10.Checked = AppState.ConfirmDelete
        Option4.Checked = AppState.ConfirmExit
        Option16.Checked = AppState.IsLoaded
        Option17.Checked = AppState.IsDirty
        Option18.Checked = AppState.IsReadOnly
        txtFC_DocXML.Text = AppState.GetDocXml()
        ChkInStr.Checked = AppState.IsActive
        Option20.Checked = AppState.IsOnline
        chkIsLocked.Checked = AppState.IsLocked
        chkIsPaused.Checked = AppState.IsPaused
        chkIsSyncing.Checked = AppState.IsSyncing
        ' If Cache matches neither value, both buttons stay unchecked. The brace and indent groups
        ' below behave the same way.
        rbCacheMemory.Checked = AppState.Cache = CacheStore.Memory
        rbCacheDisk.Checked = AppState.Cache = CacheStore.Disk
        Amount2.Value = AppState.PageSize
        chkIsHidden.Checked = AppState.IsHidden
        ChkDetectDuringConversion.Checked = AppState.ShowSplash
        chkIsFirstRun.Checked = AppState.IsFirstRun
        chkIsUpgrade.Checked = AppState.IsUpgrade
        rbBraceEndOfLine.Checked = AppState.CurrentProfile = BraceStyle.EndOfLine
        rbBraceNextLine.Checked = AppState.CurrentProfile = BraceStyle.NextLine
        rbBraceNextLineIndented.Checked = AppState.CurrentProfile = BraceStyle.NextLineIndented
        rbIndentTabs.Checked = AppState.Layout = IndentStyle.Tabs
        rbIndentSpaces.Checked = AppState.Layout = IndentStyle.Spaces
        chkIsMaximized.Checked = AppState.IsMaximized
        chkIsMinimized.Checked = AppState.IsMinimized
        chkIsTopmost.Checked = AppState.IsTopmost
        chkIsCompact.Checked = AppState.IsCompact
        chkIsSearching.Checked = AppState.IsSearching
        chkIsFiltered.Checked = AppState.IsFiltered
        ComboBox2.Text = AppState.GetFormatName()
        txtSaveSettingsKeyName.Text = AppState.GetSaveSettingsKeyName()
        TextBox1.Text = AppState.BackupFolder
        TextBox12.Text = AppState.LogFolder
        RadioButton1.Checked = AppState.EncryptBackups
        ' RadioButton2 is always the opposite of RadioButton1, and TextBox12 is editable only
        ' while RadioButton1 is off.
        RadioButton2.Checked = Not RadioButton1.Checked
        LoadSubstitutionList()
        If Not RadioButton1.Checked Then
            TextBox12.Enabled = True
        Else
            TextBox12.Enabled = False
        End If
        RbAlwaysInitialize.Checked = AppState.IsAuthenticated
        RbInitializeWhenNecessary.Checked = Not RbAlwaysInitialize.Checked
        chkRememberLogin.Checked = AppState.RememberLogin
        ChkRespondToCs0165.Checked = AppState.UseProxy
        ' This panel is enabled only while its radio button is checked, and the sample editor is
        ' refreshed to match the radio choice.
        FlpInitializeWhenNecessary.Enabled = RbInitializeWhenNecessary.Checked
        UpdateVariableInitSample()
        ChkFixCompilerErrors.Checked = AppState.ProxyEnabled
        ChkUseOriginalConvertedLine.Checked = AppState.ShowTabs
        NudCompilerPasses.Value = AppState.ProxyPort
        ' The pass count is editable only while ChkFixCompilerErrors is checked.
        FlpCompilerPasses.Enabled = ChkFixCompilerErrors.Checked
        LstEncoding.SelectedItem = AppState.GetEncoding()
        chkShowBreadcrumbs.Checked = AppState.ShowBreadcrumbs
    End Sub

#End Region


#Region "Events"

    Private Sub OnCancelClicked(ByVal sender As Object, _
        ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub SaveFirstTextValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetTestScriptPath(txtTestScript.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub SaveSecondTextValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetDocXml(txtFC_DocXML.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub SaveThirdTextValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetTestFilePath(txtTestFile.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub SaveFourthTextValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetFormatName(ComboBox2.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub SaveFifthTextValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetSaveSettingsKeyName(txtSaveSettingsKeyName.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This runs on Closed. The substitution list goes to AppState first, so SaveSettings persists
    ''' it along with the other options. Errors are only logged, because the form has already
    ''' closed.
    ''' </summary>
    Private Sub ResetToDefaults(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Try
            SaveSubstitutionList()
            AppState.SaveSettings()
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub OnNumericValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' While _isLoaded is False nothing is written to AppState, so filling the controls
            ' saves nothing back.
            If Not _isLoaded Then
                Return
            End If
            ' Whichever NumericUpDown raises this, its value goes to MaxItems. A sender of another
            ' type fails the cast, and the error is both shown and logged.
            Dim ctl As System.Windows.Forms.NumericUpDown = CType(sender, System.Windows.Forms.NumericUpDown)
            AppState.MaxItems = Convert.ToInt32(ctl.Value)
        Catch ex As Exception
            MsgBox(ex.ToString)
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub OnOptionsTreeAfterSelect(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim t As String = e.Node.Text

        ' Nodes are matched by their displayed text against resource strings, so each node's text
        ' and its resource must stay identical. Text with no matching case shows a message and
        ' leaves the current panel visible.
        Select Case t
            Case StringResources.GetString(729992754)
                ShowPanel(gbxCodeSample)
            Case StringResources.GetString(729992716)
                ShowPanel(gbxAdmissibility)
            Case StringResources.GetString(729992721)
                ShowPanel(FlowPanel1)
            Case StringResources.GetString(729992585)
                ShowPanel(SplitContainer3)
                LoadSampleIntoEditor(StringResources.GetString(730020067), Me.Editor1, CodeSamples.TextSlot.VBOnly)
            Case StringResources.GetString(729992607)
                ShowPanel(gbxSourceComments)
                LoadSampleIntoEditor(StringResources.GetString(730021191), Me.Editor2, CodeSamples.TextSlot.VBOnly)
            Case StringResources.GetString(729992676)
                ' Setting SelectedNode raises AfterSelect again for the child node, and that call
                ' shows the child's panel. ResizeGroupBoxes then runs once for each pass.
                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(StringResources.GetString(730010983)).Nodes(StringResources.GetString(730010941))
            Case StringResources.GetString(729992853)
                ShowPanel(FlowPanel17)
            Case StringResources.GetString(729992799)
                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(StringResources.GetString(730011094)).Nodes(StringResources.GetString(730011057))
            Case StringResources.GetString(729992608)
                ShowPanel(gbxExpOptVBCode)
            Case StringResources.GetString(729992956)
                ShowPanel(FlowPanel18)
            Case StringResources.GetString(729992903)
                ShowPanel(FlowLayoutPanel2)
            Case StringResources.GetString(729992916)
                ShowPanel(FlowLayoutPanel4)
                ResizeLayout()
            Case StringResources.GetString(729992827)
                ShowPanel(FlowLayoutPanel7)
            Case StringResources.GetString(729992508)
                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(StringResources.GetString(730010802)).Nodes(StringResources.GetString(730010957))
            Case StringResources.GetString(729992648)
                ShowPanel(FlpCompilerErrorCorrection)
            Case StringResources.GetString(729992488)
                ShowPanel(gbxTranslation)
            Case Else
                MsgBox(StringResources.GetString(730012599))
        End Select
        ResizeGroupBoxes()
    End Sub

    ''' <summary>
    ''' Every switchable panel must be hidden here, or it stays visible under the new one. The
    ''' chosen control is moved into pnlMainHost and docked Fill. A GroupBox docked this way is then
    ''' skipped by ResizeGroupBoxes.
    ''' </summary>
    Private Sub ShowPanel(ByVal ctl As System.Windows.Forms.Control)
        Me.gbxAdmissibility.Visible = False
        Me.gbxCodeSample.Visible = False
        Me.FlowPanel1.Visible = False
        Me.SplitContainer3.Visible = False
        Me.gbxSourceComments.Visible = False
        Me.FlowPanel17.Visible = False
        Me.gbxExpOptVBCode.Visible = False
        Me.FlowPanel18.Visible = False
        Me.FlowLayoutPanel2.Visible = False
        Me.FlowLayoutPanel4.Visible = False
        Me.FlowLayoutPanel7.Visible = False
        Me.FlpCompilerErrorCorrection.Visible = False
        Me.gbxTranslation.Visible = False

        ctl.Parent = Me.pnlMainHost
        ctl.Visible = True
        ctl.Dock = DockStyle.Fill
    End Sub

    Private Sub OnLayoutRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeGroupBoxes()
        ResizeLayout()
    End Sub

    Private Sub ResizeGroupBoxes()
        For Each ctl As GroupBox In FindGroupBoxes(Me)
            ' Fill-docked boxes size themselves. Other boxes stretch to 5 pixels short of their
            ' parent's width: a parent 400 wide and a Left of 12 give a width of 383.
            If ctl.Dock <> DockStyle.Fill Then
                ctl.Width = ctl.Parent.Width - ctl.Left - 5
            End If
        Next
    End Sub

    Private Function FindGroupBoxes(ByVal ctl As Control) As List(Of GroupBox)
        Dim lResults As New List(Of GroupBox)
        Dim sc As Control

        ' Recursion stops at a GroupBox, so boxes nested inside another GroupBox are neither
        ' collected nor resized.
        For Each sc In ctl.Controls
            If TypeOf sc Is GroupBox Then
                lResults.Add(CType(sc, GroupBox))
            ElseIf sc.HasChildren Then
                lResults.AddRange(FindGroupBoxes(sc))
            End If
        Next
        Return lResults
    End Function

    Private Sub OnSplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        Dim dBoxes(2) As GroupBox
        dBoxes(0) = Me.gbxCodeSampleLeft
        dBoxes(1) = Me.gbxCodeSampleVB
        dBoxes(2) = Me.gbxCodeSampleCs

        For Each b As GroupBox In dBoxes
            ' All three boxes follow the splitter less 10 pixels: a splitter distance of 300 gives
            ' 290.
            b.Width = Me.SplitContainer3.SplitterDistance - 10
        Next
    End Sub

    Private Sub OnSplitterResized(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        ResizeGroupBoxes()
    End Sub

    Private Sub SaveSampleFromControl(ByVal ctl As Control)
        LoadSampleIntoEditor(ctl.Name, Me.Editor1, CodeSamples.TextSlot.VBOnly)
    End Sub

    Private Sub SaveSecondSampleFromControl(ByVal ctl As Control)
        LoadSampleIntoEditor(ctl.Name, Me.Editor2, CodeSamples.TextSlot.VBOnly)
    End Sub

    Private Sub LoadSampleIntoEditor(ByVal name As String, ByVal editor As ActiproSoftware.SyntaxEditor.SyntaxEditor, _
        ByVal listing As CodeSamples.TextSlot)
        ' A name with no entry in oCodeSamples clears the editor instead of failing.
        If Not ErrorLogger.oCodeSamples.Controls.ContainsKey(name) Then
            editor.Text = String.Empty
            Return
        End If

        Dim text As String = ErrorLogger.oCodeSamples.GetValue(name, listing)

        ' Initialize runs before every format. The text is split into lines on a resource
        ' separator, and those lines go to ImposeMaxLineLength.
        TextFormatter.Initialize()
        editor.Text = TextFormatter.ImposeMaxLineLength(Split(text, StringResources.GetString(729954243)))
    End Sub

    Private Sub OnFirstNumberChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Ignored until _isLoaded is set, like the other value handlers.
        If Not Me._isLoaded Then
            Return
        End If
        AppState.PageSize = Convert.ToInt32(Amount2.Value)
        UpdateFirstNumberLabel()
        ' The sender's Name is used as the sample key. A control whose name has no entry in
        ' oCodeSamples leaves Editor1 empty.
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub UpdateFirstNumberLabel()
        ' Picks one of four texts, depending on whether the memory cache is selected and whether
        ' the value is exactly 1.
        If rbCacheMemory.Checked Then
            If Amount2.Value = 1 Then
                Label1.Text = StringResources.GetString(730019845)
            Else
                Label1.Text = StringResources.GetString(730012573)
            End If
        ElseIf Amount2.Value = 1 Then
            Label1.Text = StringResources.GetString(730012650)
        Else
            Label1.Text = StringResources.GetString(730012646)
        End If
    End Sub

    Private Sub FormatEditorText(ByVal editor As ActiproSoftware.SyntaxEditor.SyntaxEditor)
        TextFormatter.Initialize()
        editor.Text = TextFormatter.ImposeMaxLineLength(Split(editor.Text, StringResources.GetString(729954243)))
    End Sub

    Private Sub OnSecondSplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        ResizeGroupBoxes()
    End Sub

    ''' <summary>
    ''' This cancels every event it handles.
    ''' </summary>
    Private Sub CancelClosing(ByVal sender As Object, ByVal e As CancelEventArgs)
        e.Cancel = True
    End Sub

    Private Sub OnSampleControlChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged3(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged4(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged5(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSecondSampleChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSecondSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSecondSampleChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSecondSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnHeaderTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppState.SetNamespaceName(txtNameSpace.Text)
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub ShowDifference(ByVal sender As Object, ByVal e As System.EventArgs)
        ErrorLogger.ShowHelpPopup(btnHelp, GroupBox12, StringResources.GetString(730012657))
    End Sub

    Private Sub SaveSourcePath(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sPath As String = TextBox1.Text.Trim()
            ' A blank entry is ignored rather than clearing the saved folder.
            If sPath = String.Empty Then
                Return
            End If
            ' The path is upper-cased before the search, so the required text matches in any case;
            ' InStr returns 0 when it is absent. On either rejection BackupFolder keeps its old
            ' value, while the box still shows the rejected text.
            If InStr(sPath.ToUpper(), StringResources.GetString(730012631)) = 0 Then
                MsgBox(StringResources.GetString(730012473), MsgBoxStyle.Exclamation, StringResources.GetString(730012535))
                Return
            End If
            Dim sFile As String = VisualStudioVersions.BuildSourcePath(StringResources.GetString(730012322), sPath)
            If Not ErrorLogger.FolderIsValid(sFile) Then
                MsgBox(StringResources.GetString(730012337), MsgBoxStyle.Critical, StringResources.GetString(730012414))
                Return
            End If
            AppState.BackupFolder = sPath
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This makes the same checks as SaveSourcePath, for LogFolder, with its own required text and
    ''' path builder.
    ''' </summary>
    Private Sub SaveTargetPath(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sPath As String = TextBox12.Text.Trim()
            If sPath = String.Empty Then
                Return
            End If
            If InStr(sPath.ToUpper(), StringResources.GetString(730012369)) = 0 Then
                MsgBox(StringResources.GetString(730012216), MsgBoxStyle.Exclamation, StringResources.GetString(730012239))
                Return
            End If
            Dim sFile As String = VisualStudioVersions.BuildTargetPath(StringResources.GetString(730012322), sPath)
            If Not ErrorLogger.FolderIsValid(sFile) Then
                MsgBox(StringResources.GetString(730012094), MsgBoxStyle.Critical, StringResources.GetString(730012239))
                Return
            End If
            AppState.LogFolder = sPath
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub ResizeLayout()
        ' Each nested container is 10 pixels smaller than its host. The list also gives up room
        ' for FlowLayoutPanel6, the header panel and a 20-pixel margin.
        GroupBox3.Height = FlowLayoutPanel4.Height - 10
        GroupBox3.Width = FlowLayoutPanel4.Width - 10
        FlowLayoutPanel5.Height = GroupBox3.Height - 10
        FlowLayoutPanel5.Width = GroupBox3.Width - 10
        ListView1.Height = FlowLayoutPanel5.Height - FlowLayoutPanel6.Height - pnlSubstitutionHeader.Height - 20
        ListView1.Width = FlowLayoutPanel5.Width - 10
        ' The description column takes whatever width the five fixed columns leave, less 5. A list
        ' 600 wide with columns summing to 450 gives 145. A negative result falls back to 10.
        Dim iWidth As Integer = ListView1.Width - ColumnHeader1.Width - ColumnHeader3.Width - ColumnHeader4.Width - ColumnHeader2.Width - ColumnHeader5.Width - 5
        If iWidth < 0 Then
            iWidth = 10
        End If
        chDescription.Width = iWidth
    End Sub

#End Region


#Region "List View"

    Private Sub OnAddButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddSubstitution()
    End Sub

    Private Sub OnRemoveButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveSubstitution()
    End Sub

    Private Sub OnEditButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditSubstitution()
    End Sub

    Private Sub OnAddItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddSubstitution()
    End Sub

    Private Sub OnRemoveItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveSubstitution()
    End Sub

    Private Sub OnEditItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditSubstitution()
    End Sub

    Private Sub OnEditItemActivated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditSubstitution()
    End Sub

    Private Sub AddSubstitution()
        Try
            Dim frm As New frmStringSubstitution
            frm.ListView = Me.ListView1
            frm.IsAdd = True
            frm.ShowDialog()

            ' The list is saved after the dialog closes, whatever its result, so whatever
            ' ListView1 then holds is persisted.
            SaveSubstitutionList()

        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub RemoveSubstitution()
        Try
            ' Only the first selected item is removed. With no selection nothing happens.
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim lvi As ListViewItem = Me.ListView1.SelectedItems(0)
                If Not lvi Is Nothing Then
                    Me.ListView1.Items.Remove(lvi)
                    SaveSubstitutionList()
                End If
            End If
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub EditSubstitution()
        Try
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim lvi As ListViewItem = Me.ListView1.SelectedItems(0)
                If Not lvi Is Nothing Then
                    Dim frm As New frmStringSubstitution
                    frm.IsAdd = False
                    frm.ListView = Me.ListView1
                    frm.ListViewItem = lvi
                    frm.ShowDialog()

                    SaveSubstitutionList()
                End If
            End If
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub LoadSubstitutionList()
        Dim lvi As ListViewItem
        Dim sb As StringSubstitution
        Try
            ' This flag stays set while the list is being filled, so OnSubstitutionItemCheck
            ' ignores check events raised by the items being added.
            _isClosing = True
            Me.ListView1.Items.Clear()
            For Each sb In AppState.GetSubstitutions()
                lvi = sb.ToListViewItem
                Me.ListView1.Items.Add(lvi)
            Next
            _isClosing = False

        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub UpdateSubstitutionButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Button2, Button3 and the matching menu items act on a selected item, so they are
            ' enabled only while one exists.
            If Me.ListView1.SelectedItems.Count > 0 Then
                Button2.Enabled = True
                Button3.Enabled = True
                ToolStripMenuItem2.Enabled = True
                ToolStripMenuItem3.Enabled = True
            Else
                Button2.Enabled = False
                Button3.Enabled = False
                ToolStripMenuItem2.Enabled = False
                ToolStripMenuItem3.Enabled = False
            End If
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    Private Sub SaveSubstitutionList()
        Dim sb As StringSubstitution
        Dim alSubstitutions As New Collections.ArrayList
        Dim lvi As ListViewItem
        Dim o As Object
        Try
            ' Every item's Tag must hold a StringSubstitution. If one does not, the cast throws,
            ' the error is logged and nothing reaches SaveSubstitutions. An empty list saves an
            ' empty collection.
            For Each lvi In Me.ListView1.Items
                o = lvi.Tag
                sb = CType(o, StringSubstitution)
                alSubstitutions.Add(sb)
            Next
            AppState.SaveSubstitutions(alSubstitutions)

        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Check changes are honoured only when the cursor is within 22 pixels of the list's left edge.
    ''' Anywhere else the new value is reset to the current one, so clicking a row's text never
    ''' toggles its checkbox.
    ''' </summary>
    Private Sub OnSubstitutionItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        ' This is skipped while LoadSubstitutionList fills the list, so check states that come
        ' from the saved settings are not written straight back.
        If Me._isClosing Then Return
        Dim lvw As ListView
        Dim X As Integer
        Dim lvi As ListViewItem
        Dim sb As StringSubstitution
        Dim o As Object
        lvw = CType(sender, ListView)
        Dim p As Point = lvw.PointToClient(System.Windows.Forms.Cursor.Position)
        X = p.X
        If X > 22 Then
            'not clicking checkbox
            e.NewValue = e.CurrentValue
        Else
            lvi = ListView1.Items(e.Index)
            o = lvi.Tag
            sb = CType(o, StringSubstitution)
            sb.Enabled = (e.NewValue = CheckState.Checked)
            ' The edited entry is put back in the Tag before the whole list is saved.
            lvi.Tag = sb
            SaveSubstitutionList()
        End If

    End Sub
#End Region

#Region "Variable Initialization Popup"
    Private Sub UpdateVariableInitSample()
        Try
            If Me.RbAlwaysInitialize.Checked Then
                Me.SeCSharpVariableInitialization.Document.Text = CodeTemplates.GetInstance().CsVariableInitAlways
            Else
                Me.SeCSharpVariableInitialization.Document.Text = CodeTemplates.GetInstance().CsVariableInitWhenNecessary
            End If
        Catch ex As Exception
            ErrorLogger.ErrMsg(ex)
        End Try
    End Sub

#End Region

    Private Sub OnMaxLengthChanged(sender As Object, e As EventArgs)
        If Not Me._isLoaded Then
            Return
        End If
        ' Written to ProxyPort only after load, from NudCompilerPasses.
        AppState.ProxyPort = Convert.ToInt32(NudCompilerPasses.Value)

    End Sub
End Class
