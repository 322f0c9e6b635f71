' Loads the project's stored record and the Visual Studio version, fills the file, note and
' problem lists and sets the first view when the form loads. Five layout methods move the source
' and report editors between the two panels of the log split container, and each calls
' ApplyViewMode so the view menu check marks match the layout. The navigation buttons step through
' the file, note and problem lists and wrap from one tab to the next. The check, convert and open
' commands first ask about unsaved edits, then pass control to other forms or to
' modVbtocs.OpenVsProject.
Imports System.IO
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmProjectConversionResults
    Inherits Form

    ' Reference to the MultipleForm that launched this Projects Form

    Private Sub ShowHorizontalLayout()
        ' Report editor fills the top panel and source editor sits in the bottom panel. The
        ' splitter starts at half the container height, so a 600 pixel split puts it at 300; an
        ' odd height such as 601 gives 300.5, which CInt rounds to the even 300.
        ApplyViewMode(ViewMode.Horizontal)
        GetLogSplit().Orientation = Orientation.Horizontal
        GetLogSplit().SplitterDistance = CInt(GetLogSplit().Height / 2)
        GetLogSplit().Panel2Collapsed = False
        GetSourceEditor().Parent = GetLogSplit().Panel2
        ' The source editor is undocked and placed 19 pixels down, which leaves that strip of the
        ' panel uncovered. Anchoring on all four sides then makes it resize with the panel as the
        ' splitter moves.
        GetSourceEditor().Dock = DockStyle.None
        GetSourceEditor().Top = 19
        GetSourceEditor().Width = GetLogSplit().Panel2.Width
        GetSourceEditor().Height = GetLogSplit().Panel2.Height - GetSourceEditor().Top
        GetSourceEditor().Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GetReportEditor().Parent = GetLogSplit().Panel1
        GetReportEditor().Dock = DockStyle.Fill
        GetHintLabel().Visible = True
        GetHintLabel().Text = BuildProblemsTitle()
        GetStatusLabel().Text = BuildFileTitle()
        GetStatusLabel().Visible = True
        GetSecondTitleLabel().Visible = False
        ' Each toolstrip is placed 5 pixels to the right of the label that titles its editor, so
        ' the label texts must be set before these offsets are computed.
        GetVBToolStrip().Left = GetSecondTitleLabel().Left + GetSecondTitleLabel().Width + 5
        GetCSToolStrip().Left = GetStatusLabel().Left + GetStatusLabel().Width + 5
        GetCSToolStrip().Visible = True
        GetVBToolStrip().Visible = True
    End Sub

    Private Sub ShowVerticalLeftLayout()
        ' Source editor on the left (Panel1) and report editor on the right (Panel2), with the
        ' splitter at half the width. The status label titles the left side and the second title
        ' label titles the right side.
        ApplyViewMode(ViewMode.VerticalLeft)
        GetLogSplit().Orientation = Orientation.Vertical
        GetLogSplit().SplitterDistance = CInt(GetLogSplit().Width / 2)
        GetLogSplit().Panel2Collapsed = False
        GetSourceEditor().Parent = GetLogSplit().Panel1
        GetSourceEditor().Dock = DockStyle.Fill
        GetReportEditor().Parent = GetLogSplit().Panel2
        GetReportEditor().Dock = DockStyle.Fill
        GetHintLabel().Visible = False
        GetStatusLabel().Text = BuildProblemsTitle()
        GetStatusLabel().Visible = True
        GetSecondTitleLabel().Text = BuildFileTitle()
        GetSecondTitleLabel().Visible = True
        GetVBToolStrip().Left = GetStatusLabel().Left + GetStatusLabel().Width + 5
        GetCSToolStrip().Left = GetSecondTitleLabel().Left + GetSecondTitleLabel().Width + 5
        GetCSToolStrip().Visible = True
        GetVBToolStrip().Visible = True
    End Sub

    Private Sub ShowVerticalRightLayout()
        ' Mirror of the vertical-left layout: the report editor moves to Panel1 and the source
        ' editor to Panel2. The two title texts swap so each label still names the editor beneath
        ' it.
        ApplyViewMode(ViewMode.VerticalRight)
        GetLogSplit().Orientation = Orientation.Vertical
        GetLogSplit().SplitterDistance = CInt(GetLogSplit().Width / 2)
        GetLogSplit().Panel2Collapsed = False
        GetSourceEditor().Parent = GetLogSplit().Panel2
        GetSourceEditor().Dock = DockStyle.Fill
        GetReportEditor().Parent = GetLogSplit().Panel1
        GetReportEditor().Dock = DockStyle.Fill
        GetHintLabel().Visible = False
        GetStatusLabel().Text = BuildFileTitle()
        GetStatusLabel().Visible = True
        GetSecondTitleLabel().Text = BuildProblemsTitle()
        GetSecondTitleLabel().Visible = True
        GetVBToolStrip().Left = GetSecondTitleLabel().Left + GetSecondTitleLabel().Width + 5
        GetCSToolStrip().Left = GetStatusLabel().Left + GetStatusLabel().Width + 5
        GetCSToolStrip().Visible = True
        GetVBToolStrip().Visible = True
    End Sub

    Private Sub ShowLeftEditorOnly()
        ' The report editor is still parented to Panel2, but collapsing Panel2 hides it and gives
        ' Panel1 the whole split. The CS toolstrip is hidden because its editor is no longer
        ' shown.
        ApplyViewMode(ViewMode.LeftOnly)
        GetSourceEditor().Parent = GetLogSplit().Panel1
        GetSourceEditor().Dock = DockStyle.Fill
        GetReportEditor().Parent = GetLogSplit().Panel2
        GetLogSplit().Panel2Collapsed = True
        GetStatusLabel().Text = BuildProblemsTitle()
        GetStatusLabel().Visible = True
        GetSecondTitleLabel().Visible = False
        GetHintLabel().Visible = False
        GetVBToolStrip().Left = GetSecondTitleLabel().Left + GetSecondTitleLabel().Width + 5
        GetCSToolStrip().Visible = False
        GetVBToolStrip().Visible = True
    End Sub

    ''' <summary>
    ''' Shows the right-only view, and the menu check marks follow it.
    ''' </summary>
    Private Sub ShowRightEditorOnly()
        ApplyViewMode(ViewMode.RightOnly)
        ' The report editor moves into Panel1 and the source editor goes into the collapsed
        ' Panel2, the reverse of the left-only case.
        GetReportEditor().Parent = GetLogSplit().Panel1
        GetReportEditor().Dock = DockStyle.Fill
        GetSourceEditor().Parent = GetLogSplit().Panel2
        GetLogSplit().Panel2Collapsed = True
        GetStatusLabel().Text = BuildFileTitle()
        GetHintLabel().Visible = False
        GetSecondTitleLabel().Visible = False
        GetCSToolStrip().Left = GetStatusLabel().Left + GetStatusLabel().Width + 5
        GetCSToolStrip().Visible = True
        GetVBToolStrip().Visible = False
    End Sub

    ''' <summary>
    ''' Clears all twelve view menu items first, so that only the pair for the chosen mode stays
    ''' checked. Each mode checks exactly two items. An unknown mode value falls through to
    ''' ShouldntGetHere.
    ''' </summary>
    Private Sub ApplyViewMode(ByVal mode As ViewMode)
        GetProblemsViewItem().Checked = False
        GetHorizontalViewItem().Checked = False
        GetVerticalLeftViewItem().Checked = False
        GetMenuItemSlot03().Checked = False
        GetMenuItemSlot21().Checked = False
        GetMenuItemSlot22().Checked = False
        GetViewMenuItem().Checked = False
        GetExportMenuItem().Checked = False
        GetMenuItemSlot17().Checked = False
        GetMenuItemSlot18().Checked = False
        GetMenuItemSlot24().Checked = False
        GetMenuItemSlot25().Checked = False
        Select Case mode
            Case ViewMode.RightOnly
                GetMenuItemSlot22().Checked = True
                GetMenuItemSlot25().Checked = True
            Case ViewMode.Horizontal
                GetHorizontalViewItem().Checked = True
                GetExportMenuItem().Checked = True
            Case ViewMode.VerticalLeft
                GetVerticalLeftViewItem().Checked = True
                GetMenuItemSlot17().Checked = True
            Case ViewMode.LeftOnly
                GetMenuItemSlot21().Checked = True
                GetMenuItemSlot24().Checked = True
            Case ViewMode.VerticalRight
                GetMenuItemSlot03().Checked = True
                GetMenuItemSlot18().Checked = True
            Case ViewMode.Problems
                GetProblemsViewItem().Checked = True
                GetViewMenuItem().Checked = True
            Case Else
                ShouldntGetHere()
        End Select
    End Sub

    ' Load project information
    Sub LoadProjectData()
        ' Takes only the first returned row. If no row is found, the fields keep their previous
        ' values, but the window title below is still built.
        Try
            ' Load the project data from the data
            Dim Rows As DataRowCollection = ModDatabase.GetProjectData(ProjectId)
            If Rows.Count > 0 Then
                Dim Row As DataRow = Rows(0)

                ' Only the project file column is checked for DBNull here, and a null becomes an
                ' empty path. The other columns are read through RowAsString.
                Dim projectFileValue As Object = Row(StringResources.GetString(729944822))
                If IsDBNull(projectFileValue) Then
                    _projectFilePath = String.Empty
                Else
                    _projectFilePath = CStr(projectFileValue)
                End If

                _projectPath = RowAsString(Row, StringResources.GetString(729957691))
                ' The load count is stored as text and converted with CInt. A non-numeric value
                ' throws here, and the fields after it are then left unset when the Catch passes
                ' the error to HandleException.
                _loadCount = CInt(RowAsString(Row, StringResources.GetString(729965873)))
                _baseOutputPath = RowAsString(Row, StringResources.GetString(729990869))
                _sourceFolder = RowAsString(Row, StringResources.GetString(730035628))
                _errorsFilter = RowAsString(Row, StringResources.GetString(730035636))

                ' The version is resolved only while it is still undetermined. The stored column
                ' is tried first. If that also gives no version, the version is read from the
                ' project file and written back to the database, so later loads get it from the
                ' row.
                If Version = VisualStudioVersionEnum.Undetermined Then
                    Dim ver As VisualStudioVersionEnum = ModCommon.VisualStudioVersionFromString(CStr(Row(StringResources.GetString(729957680))))
                    If ver = VisualStudioVersionEnum.Undetermined Then
                        Version = ModCommon.ProjectFileVersion(_projectPath)
                        ModDatabaseCommon.UpdateProjectVisualStudioVersion(ProjectId, Version)
                    Else
                        Version = ver
                    End If
                End If

            End If

            ' The title is built from the project file path, the version text and two resource
            ' strings.
            Me.Text = _projectFilePath & StringResources.GetString(730035615) & ModCommon.VisualStudioVersionToString(Version) & StringResources.GetString(730035680)
        Catch e As Exception
            HandleException(e)
        End Try
    End Sub

    ' Quit view of solution format
    Private Sub ConfirmClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If either side has unsaved edits, the user is asked to confirm. Answering No sets
        ' e.Cancel, which keeps the form open. Any exception is handled without cancelling, so the
        ' close goes ahead.
        Try

            ' If modifications have not been saved. Ask the user whether to quit or not
            If HasUnsavedOriginalChanges() OrElse HasUnsavedConvertedChanges() Then
                If MsgBox(StringResources.GetString(730035962), MsgBoxStyle.YesNo, StringResources.GetString(730035697)) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ' Load project
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The busy cursor and the Loading flag cover the whole load sequence and are reset at the
        ' end.
        modVbtocs.MouseBusy()
        Loading = True
        ' Remove the options tab page
        GetResultsTabs().TabPages.Remove(GetOptionsTab())

        ' Each editor gets an empty line list in _editorLines before LoadFiles and LoadProblems
        ' run.
        _editorLines.Add(GetSourceEditor(), New List(Of DocumentLine))
        _editorLines.Add(GetReportEditor(), New List(Of DocumentLine))

        ' Load project data
        LoadProjectData()

        Dim icon As Bitmap
        Try
            ' This depends on LoadProjectData having set _projectPath, so it must run after it. A
            ' failure here is reported and loading continues with the current directory unchanged.
            Directory.SetCurrentDirectory(Path.GetDirectoryName(_projectPath))
        Catch ex As Exception
            HandleException(ex)
        End Try

        ' Load the files relevant to the form
        LoadFiles()

        ' Load all problem information
        LoadProblems()

        Try
            LoadNonConvertibleCode()
        Catch ex As Exception
            HandleException(ex)
        End Try

        ' Opens on the problems view when InitView asks for it; otherwise
        ' ConfigureInitialViewNotes sets up the starting view.
        If InitView = InitialView.Problems Then
            ShowProblemsView()
        Else
            ConfigureInitialViewNotes()
        End If

        ' Icons are fetched from the image resource manager by name. If the lookup returns
        ' Nothing, the buttons keep their designer images.
        icon = CType(ImageResources.GetResourceManager().GetObject(StringResources.GetString(730003769)), Bitmap)
        If icon IsNot Nothing Then
            GetConvertIconButton().Image = icon
            GetMenuItemSlot07().Image = icon
        End If

        icon = CType(ImageResources.GetResourceManager().GetObject(StringResources.GetString(729996980)), Bitmap)
        If icon IsNot Nothing Then
            GetOutputIconButton().Image = icon
            GetMenuItemSlot08().Image = icon
            GetMenuItemSlot39().Image = icon
            GetOutputIconMenuItem().Image = icon
        End If

        ' Disable navigation when there is nothing to navigate
        If GetWarningListView().Items.Count + GetInfoListView().Items.Count + GetResultsListView().Items.Count = 0 Then
            GetNextProblemButton().Enabled = False
            GetPrevProblemButton().Enabled = False
            GetNextFileButton().Enabled = False
            GetMenuItemSlot28().Enabled = False
        End If

        ' Match the toolbar background colors
        GetCSToolStrip().BackColor = GetMainToolStrip().BackColor
        GetVBToolStrip().BackColor = GetMainToolStrip().BackColor

        Loading = False
        modVbtocs.MouseNormal()
    End Sub

    ''' <summary>
    ''' Two different buttons share this handler and both step backwards through the lists.
    ''' </summary>
    Private Sub OnPreviousNoteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrevProblemButton.Click, btnSynchMToOriginal.Click
        NavigatePrevious()
    End Sub

    Private Sub OnPreviousFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot27.Click
        NavigatePrevious()
    End Sub

    Private Sub OnNextNoteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextProblemButton.Click, btnSynchOriginalToM.Click
        NavigateNext()
    End Sub

    Private Sub OnNextFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextFileButton.Click, MenuItemSlot28.Click
        NavigateNext()
    End Sub

    ''' <summary>
    ''' The selected tab's Name is matched against three resource strings to pick which list to step
    ''' through. Going backwards, the lists wrap in the order files, notes, problems, then back to
    ''' files, and tabs that have been removed are skipped. Nothing happens if the current list has
    ''' no selected item.
    ''' </summary>
    Private Sub NavigatePrevious()
        Dim fileItem, noteItem, problemItem As ListViewItem
        Dim tabName As String = GetResultsTabs().SelectedTab.Name
        If tabName = StringResources.GetString(730007483) Then
            fileItem = GetInfoListView().SelectedItem()
            If fileItem IsNot Nothing Then
                ' At the first file, control moves to the last note, or to the last problem if
                ' there is no notes tab, or wraps to the last file if neither tab exists.
                If fileItem.Index > 0 Then
                    SelectFile(fileItem.Index - 1)
                ElseIf GetResultsTabs().Contains(GetNotesTab()) Then
                    SelectNote(GetResultsListView().Items.Count - 1)
                ElseIf GetResultsTabs().Contains(GetSummaryTab()) Then
                    ShowProblem(GetWarningListView().Items.Count - 1)
                Else
                    SelectFile(GetInfoListView().Items.Count - 1)
                End If
            End If
        ElseIf tabName = StringResources.GetString(730005784) Then
            noteItem = GetResultsListView().SelectedItem()
            If noteItem IsNot Nothing Then
                If noteItem.Index > 0 Then
                    SelectNote(noteItem.Index - 1)
                ElseIf GetResultsTabs().Contains(GetSummaryTab()) Then
                    ShowProblem(GetWarningListView().Items.Count - 1)
                ElseIf GetResultsTabs().Contains(GetLogTab()) Then
                    SelectFile(GetInfoListView().Items.Count - 1)
                Else
                    SelectNote(GetResultsListView().Items.Count - 1)
                End If
            End If
        ElseIf tabName = StringResources.GetString(730006372) Then
            problemItem = GetWarningListView().SelectedItem()
            If problemItem IsNot Nothing Then
                If problemItem.Index > 0 Then
                    ShowProblem(problemItem.Index - 1)
                ElseIf GetResultsTabs().Contains(GetLogTab()) Then
                    SelectFile(GetInfoListView().Items.Count - 1)
                ElseIf GetResultsTabs().Contains(GetNotesTab()) Then
                    SelectNote(GetResultsListView().Items.Count - 1)
                Else
                    ShowProblem(GetWarningListView().Items.Count - 1)
                End If
            End If
        Else
            MsgBox(StringResources.GetString(730035672))
        End If
    End Sub

    ''' <summary>
    ''' Going forwards, the order is files, problems, notes, then back to files. For example, with
    ''' three files and the third selected, index 2 is not below 2, so ShowProblem(0) runs if the
    ''' summary tab exists.
    ''' </summary>
    Private Sub NavigateNext()
        Dim fileItem, noteItem, problemItem As ListViewItem
        Dim tabName As String = GetResultsTabs().SelectedTab.Name
        If tabName = StringResources.GetString(730007483) Then
            fileItem = GetInfoListView().SelectedItem()
            If fileItem IsNot Nothing Then
                If fileItem.Index < GetInfoListView().Items.Count - 1 Then
                    SelectFile(fileItem.Index + 1)
                ElseIf GetResultsTabs().Contains(GetSummaryTab()) Then
                    ShowProblem(0)
                ElseIf GetResultsTabs().Contains(GetNotesTab()) Then
                    SelectNote(0)
                Else
                    SelectFile(0)
                End If
            End If
        ElseIf tabName = StringResources.GetString(730005784) Then
            noteItem = GetResultsListView().SelectedItem()
            If noteItem IsNot Nothing Then
                If noteItem.Index < GetResultsListView().Items.Count - 1 Then
                    SelectNote(noteItem.Index + 1)
                ElseIf GetResultsTabs().Contains(GetLogTab()) Then
                    SelectFile(0)
                ElseIf GetResultsTabs().Contains(GetSummaryTab()) Then
                    ShowProblem(0)
                Else
                    SelectNote(0)
                End If
            End If
        ElseIf tabName = StringResources.GetString(730006372) Then
            problemItem = GetWarningListView().SelectedItem()
            If problemItem IsNot Nothing Then
                If problemItem.Index < GetWarningListView().Items.Count - 1 Then
                    ShowProblem(problemItem.Index + 1)
                ElseIf GetResultsTabs().Contains(GetNotesTab()) Then
                    SelectNote(0)
                ElseIf GetResultsTabs().Contains(GetLogTab()) Then
                    SelectFile(0)
                Else
                    ShowProblem(0)
                End If
            End If
        Else
            MsgBox(StringResources.GetString(730035672))
        End If
    End Sub

    ''' <summary>
    ''' Switches to the log tab, selects and scrolls to the item, then shows it through
    ''' DisplaySelectedFile. An index outside the list throws, and the error is passed to
    ''' HandleException.
    ''' </summary>
    Private Sub SelectFile(ByVal index As Integer)
        Try
            GetResultsTabs().SelectedTab = GetLogTab()
            GetInfoListView().Items(index).Selected = True
            GetInfoListView().Items(index).EnsureVisible()
            DisplaySelectedFile()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SelectNote(ByVal index As Integer)
        Try
            GetResultsTabs().SelectedTab = GetNotesTab()
            GetResultsListView().Items(index).Selected = True
            GetResultsListView().Items(index).EnsureVisible()
            DisplaySelectedNote()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only an index above the last item returns early. A negative index, such as Count - 1 on an
    ''' empty list, reaches Items and throws, and the Catch passes it to HandleException.
    ''' </summary>
    Public Sub ShowProblem(ByVal index As Integer)
        Try
            If index > GetWarningListView().Items.Count - 1 Then
                Return
            End If
            GetResultsTabs().SelectedTab = GetSummaryTab()
            GetWarningListView().Items(index).Selected = True
            GetWarningListView().Items(index).EnsureVisible()
            DisplaySelectedProblem()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SelectOption(ByVal index As Integer)
        Try
            ' The options tab is removed from the tab control during form load, so this selects a
            ' tab page that is no longer in the control.
            GetResultsTabs().SelectedTab = GetOptionsTab()
            GetOptionsListView().Items(index).Selected = True
            GetOptionsListView().Items(index).EnsureVisible()
            DisplaySelectedOption()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As System.EventArgs)
        modVbtocs.ShowHelp()
    End Sub

    Private Sub OnCheckClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnVbLocatorTree.Click
        StartCheck()
    End Sub

    Private Sub OnCheckMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot04.Click
        StartCheck()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the original side has unsaved edits. The status form is
    ''' shown modeless and gets a back reference to this form.
    ''' </summary>
    Private Sub StartCheck()
        If HasUnsavedOriginalChanges() AndAlso Not ConfirmContinueCheck() Then
            Return
        End If
        Dim checkingForm As New frmCheckingStatus(ProjectId, _projectPath)
        checkingForm.frmProjectConversionResults = Me
        checkingForm.Show()
        modVbtocs.MouseNormal()
    End Sub

    Private Function ConfirmContinueCheck() As Boolean
        If MsgBox(StringResources.GetString(730035490), MsgBoxStyle.YesNo, StringResources.GetString(730035697)) = MsgBoxResult.No Then
            Return False
        End If
        Return True
    End Function

    Private Function ConfirmOpenOutput() As Boolean
        If MsgBox(StringResources.GetString(730035544), MsgBoxStyle.YesNo, StringResources.GetString(730035446)) = MsgBoxResult.No Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True as soon as one warning row's upper-cased text equals the resource string. A
    ''' match is therefore possible only if that string is itself upper case. Any exception counts
    ''' as no failed file.
    ''' </summary>
    Private Function HasFailedFile() As Boolean
        Try
            For Each item As ListViewItem In GetWarningListView().Items
                If item IsNot Nothing AndAlso item.Text.ToUpper() = StringResources.GetString(730036042) Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The checks run in order: unsaved original edits, then unsaved converted edits or the
    ''' form-level flag, then the high-severity warning if that setting is on. Answering No, or
    ''' declining the warning, stops the conversion before any state changes.
    ''' </summary>
    Private Sub StartConversion()
        If HasUnsavedOriginalChanges() AndAlso Not ConfirmContinueCheck() Then
            Return
        End If
        If HasUnsavedConvertedChanges() OrElse _hasUnsavedChanges Then
            If MsgBox(StringResources.GetString(730035421), MsgBoxStyle.YesNo, StringResources.GetString(730035275)) = MsgBoxResult.No Then
                Return
            End If
        End If
        Dim convertingForm As frmConverting
        If ApplicationSettings.WarnConvertingHighSeverityProblems AndAlso HasFailedFile() Then
            Dim warningForm As New frmHighSeverityWarning()
            warningForm.ShowDialog()
            If Not frmHighSeverityWarning.ShouldConvert Then
                Return
            End If
        End If
        ' Flags are cleared and both save buttons disabled before the modal conversion dialog
        ' opens, so the form does not treat edits from before the conversion as pending once it
        ' closes.
        _conversionPending = False
        _hasUnsavedChanges = False
        GetSaveVBButton().Enabled = False
        GetSaveCSButton().Enabled = False
        convertingForm = New frmConverting(ProjectId, Version)
        convertingForm.frmMultipleProjects = Me.frmMultipleProjects
        convertingForm.frmProjectConversionResults = Me
        convertingForm.ShowDialog()
        _isConverting = False
    End Sub

    Private Sub OnConvertClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertIconButton.Click, tsbtnVbResultBreadcrumb.Click
        StartConversion()
    End Sub

    Private Sub OnConvertMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot05.Click
        StartConversion()
    End Sub

    Private Sub OnOpenProjectClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnVbDifferenceNavigation.Click
        OpenProject()
    End Sub

    Private Sub OnOpenProjectMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot07.Click
        OpenProject()
    End Sub

    Private Sub OnOpenOutputClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputIconButton.Click, tsbtnSynchCSScrolling.Click
        OpenOutput()
    End Sub

    Private Sub OnOpenOutputMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputIconMenuItem.Click, MenuItemSlot08.Click
        OpenOutput()
    End Sub

    Private Sub OpenProject()
        ' The project path must exist on disk before anything else. Unsaved original edits are
        ' confirmed only after that check passes.
        If Not File.Exists(_projectPath) Then
            MsgBox(StringResources.GetString(730037161), MsgBoxStyle.Exclamation, StringResources.GetString(730037124))
            Return
        End If
        If HasUnsavedOriginalChanges() AndAlso Not ConfirmContinueCheck() Then
            Return
        End If
        modVbtocs.OpenVsProject(_projectPath, Version)
    End Sub

    Private Sub OpenOutput()
        ' The output path is the base output path joined directly to _errorsFilter with no
        ' separator added, so the base value must supply any separator that is needed.
        Dim outputFile As String = _baseOutputPath & _errorsFilter
        If Not File.Exists(outputFile) Then
            MsgBox(StringResources.GetString(730037240), MsgBoxStyle.Exclamation, StringResources.GetString(730037093))
            Return
        End If
        If HasUnsavedConvertedChanges() AndAlso Not ConfirmOpenOutput() Then
            Return
        End If
        ' When the setting is on and the info list has any rows, the warning dialog can stop the
        ' project from opening.
        If ApplicationSettings.WarnOpenCSharpProjectWithErrors AndAlso GetInfoListView().Items.Count > 0 Then
            Dim warningForm As New frmCompilerErrorWarning()
            warningForm.ShowDialog()
            If Not frmCompilerErrorWarning.ShouldOpen Then
                Return
            End If
        End If
        modVbtocs.OpenVsProject(outputFile, Version)
    End Sub

    Private Sub OnOpenProjectFolderClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot13.Click
        If Not File.Exists(_projectPath) Then
            MsgBox(StringResources.GetString(730037161), MsgBoxStyle.Exclamation, StringResources.GetString(730037124))
            Return
        End If
        ' Opens the folder that contains the project file, not the file itself.
        modVbtocs.StartFile(Path.GetDirectoryName(_projectPath))
    End Sub

    Private Sub OnOpenOutputFolderClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim outputFile As String = _baseOutputPath & _errorsFilter
        If Not File.Exists(outputFile) Then
            MsgBox(StringResources.GetString(730037240), MsgBoxStyle.Exclamation, StringResources.GetString(730037093))
            Return
        End If
        modVbtocs.StartFile(Path.GetDirectoryName(outputFile))
    End Sub

    Private Sub OnOpenCommandPromptClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Builds a command line from two resource strings around the project folder. Wait is
            ' False, so Shell returns at once and the -1 timeout has no effect.
            Shell(StringResources.GetString(729996625) & Path.GetDirectoryName(_projectPath) & StringResources.GetString(729940025), AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnNavigateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        NavigateSelected()
    End Sub

    Private Sub OnProblemsBySeverityReportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot31.Click
        PrintProblemsBySeverityReport()
    End Sub

    Private Sub OnProblemsByTypeReportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot32.Click
        PrintProblemsByTypeReport()
    End Sub

    Private Sub OnProblemsByFileReportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot33.Click
        PrintProblemsByFileReport()
    End Sub

    Private Sub OnNotesBySeverityReportClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot35.Click
        PrintNotesBySeverityReport()
    End Sub

    Private Sub OnSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot15.Click
        ShowSettings()
    End Sub

    Private Sub OnDetailsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProblemMarkWorkedMenuItem.Click, NotesMarkWorkedMenuItem.Click, ErrorsMarkWorkedMenuItem.Click
        ShowDetails()
    End Sub

    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshResults()
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        CloseResults()
    End Sub

    Private Sub PrintProblemsBySeverityReport()
        ' The problem and note reports get the project id and path; all of them except the by-file
        ' report also take a third argument of 0.
        ModPrintReports.PrintProblemsBySeverity(ProjectId, _projectPath, 0)
    End Sub

    Private Sub PrintProblemsByFileReport()
        ModPrintReports.PrintProblemsByFile(ProjectId, _projectPath)
    End Sub

    Private Sub PrintProblemsByTypeReport()
        ModPrintReports.PrintProblemsByType(ProjectId, _projectPath, 0)
    End Sub

    Private Sub PrintNotesBySeverityReport()
        ModPrintReports.PrintNotesBySeverity(ProjectId, _projectPath, 0)
    End Sub

End Class
