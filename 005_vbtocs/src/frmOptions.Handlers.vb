' Shows the converter's options in one dialog and keeps them in step with ApplicationSettings. On
' Load the controls are filled from the settings, and only then is _isLoaded set, so the
' ValueChanged handlers that write straight back to the settings stay silent while the form is
' being filled. Picking a node in _optionsTreeView docks one detail panel into _detailsPanel and
' can load a C# code sample into one of the SyntaxEditor controls. The string substitution list is
' edited through frmStringSubstitution and saved after every add, edit, removal or check change;
' _isClosing blocks the ItemCheck handler while the list is refilled. When the form has closed,
' every control is copied back into the settings and SaveSettings stores them.
Imports System.ComponentModel

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Each control takes the value of the ApplicationSettings property it mirrors. Numeric values
    ''' are clamped into the control's range, and each radio group is set from one equality test per
    ''' button. A combo box that needs its items is filled before an index is picked, because
    ''' SelectIndex ignores an index past the item count. Setting the indentation and brace check
    ''' boxes here raises their CheckedChanged handlers, which do not test _isLoaded, so a sample
    ''' editor can be filled during this call.
    ''' </summary>
    Private Sub LoadControlsFromOptions()
        ' These Boolean flags are written back in the same order by SaveControlsToOptions; a flag
        ' added to one method has to be added to the other, or its setting is shown but never
        ' saved, or saved but never shown.
        _isNothingCheckBox.Checked = ApplicationSettings.ConvertIsNothing
        _chrCheckBox.Checked = ApplicationSettings.ConvertChrFunction
        _lenCheckBox.Checked = ApplicationSettings.ConvertLenFunction
        _upperCaseCheckBox.Checked = ApplicationSettings.ConvertUCaseFunction
        _lowerCaseCheckBox.Checked = ApplicationSettings.ConvertLCaseFunction
        _leftCheckBox.Checked = ApplicationSettings.ConvertLeftFunction
        _rightCheckBox.Checked = ApplicationSettings.ConvertRightFunction
        _rightTrimCheckBox.Checked = ApplicationSettings.ConvertRTrimFunction
        _leftTrimCheckBox.Checked = ApplicationSettings.ConvertLTrimFunction
        _trimCheckBox.Checked = ApplicationSettings.ConvertTrimFunction
        _midCheckBox.Checked = ApplicationSettings.ConvertMidFunction
        _replaceCheckBox.Checked = ApplicationSettings.ConvertReplaceFunction
        _splitCheckBox.Checked = ApplicationSettings.ConvertSplitFunction
        _joinCheckBox.Checked = ApplicationSettings.ConvertJoinFunction
        _msgBoxCheckBox.Checked = ApplicationSettings.ConvertMsgBoxFunction
        _upperBoundCheckBox.Checked = ApplicationSettings.ConvertUBoundFunction
        _lowerBoundCheckBox.Checked = ApplicationSettings.ConvertLBoundFunction
        _iifCheckBox.Checked = ApplicationSettings.ConvertIIFFunction
        _chkInStr.Checked = ApplicationSettings.ConvertInStrFunction

        ' The four With*TempVar settings, each mirrored by one check box.
        _withPropertyCheckBox.Checked = ApplicationSettings.WithPropertyTempVar
        _withMethodCheckBox.Checked = ApplicationSettings.WithMethodTempVar
        _withVariableCheckBox.Checked = ApplicationSettings.WithVariableTempVar
        _withUnknownCheckBox.Checked = ApplicationSettings.WithUnknownTempVar

        _plusPlusCheckBox.Checked = ApplicationSettings.ConvertToPlusPlus
        _minusMinusCheckBox.Checked = ApplicationSettings.ConvertToMinusMinus
        _createTempForRefCheckBox.Checked = ApplicationSettings.CreateTempVarForRef
        _deadCodeCheckBox.Checked = ApplicationSettings.CommentOutDeadCode
        _changeByRefToByValCheckBox.Checked = ApplicationSettings.ChangeByRefToByVal
        _nonStaticInitializersCheckBox.Checked = ApplicationSettings.PutNonStaticInitializersIntoConstructors
        _missingXmlCommentCheckBox.Checked = ApplicationSettings.SupressMissingXmlComments
        ' A stored count outside the control's range would throw, so it is brought into range.
        _parallelProcessesUpDown.Value = Math.Max(_parallelProcessesUpDown.Minimum, Math.Min(_parallelProcessesUpDown.Maximum, ApplicationSettings.NbrParallelProcesses))

        ' If IndentationChar matches neither value, both buttons stay unchecked. The brace and
        ' label groups below behave the same way.
        _spacesRadioButton.Checked = ApplicationSettings.IndentationChar = IndentationCharType.Spaces
        _tabsRadioButton.Checked = ApplicationSettings.IndentationChar = IndentationCharType.Tabs
        ' The clamp works as for the parallel count: if the control's range were 1 to 8, a stored
        ' 12 would show as 8 and a stored 0 as 1. This assignment raises OnFirstNumberChanged,
        ' which returns at once because _isLoaded is still False.
        _indentsUpDown.Value = Math.Max(_indentsUpDown.Minimum, Math.Min(_indentsUpDown.Maximum, ApplicationSettings.IndentationLength))
        ' This call reads both the spaces radio button and _indentsUpDown, so it has to come after
        ' both are set.
        UpdateFirstNumberLabel()
        _indentBlockContentsCheckBox.Checked = ApplicationSettings.IndentBlockContents
        _indentOpeningClosingBracesCheckBox.Checked = ApplicationSettings.IndentOpeningClosingBraces
        _indentCaseLabelsCheckBox.Checked = ApplicationSettings.IndentCaseLabels
        _indentCaseContentsCheckBox.Checked = ApplicationSettings.IndentCaseContents
        ' Exactly one of these three buttons is checked when IndentLabels holds one of the three
        ' listed values.
        _labelsIndentNormallyRadioButton.Checked = ApplicationSettings.IndentLabels = IndentLabelsType.Indent_Normally
        _labelsOneIndentationLessRadioButton.Checked = ApplicationSettings.IndentLabels = IndentLabelsType.One_Less_Than_Current
        _labelsDontIndentRadioButton.Checked = ApplicationSettings.IndentLabels = IndentLabelsType.Do_Not_Indent

        _openingBraceNewLineTypesCheckBox.Checked = ApplicationSettings.OpeningBraceOnNewLineForTypes
        _openingBraceNewLineMethodsCheckBox.Checked = ApplicationSettings.OpeningBraceOnNewLineForMethods
        _openingBraceNewLineControlBlocksCheckBox.Checked = ApplicationSettings.OpeningBraceOnNewLineForControlBlocks
        _newLineElseCheckBox.Checked = ApplicationSettings.ElseOnNewLine
        _newLineCatchCheckBox.Checked = ApplicationSettings.CatchOnNewLine
        _newLineFinallyCheckBox.Checked = ApplicationSettings.FinallyOnNewLine
        ' A BracesInControlBlocks value other than Always or When_Necessary leaves both buttons
        ' unchecked, and SaveControlsToOptions then keeps the stored value.
        _alwaysUseBracesRadioButton.Checked = ApplicationSettings.BracesInControlBlocks = BracesInControlBlocksType.Always
        _useBracesWhenNecessaryRadioButton.Checked = ApplicationSettings.BracesInControlBlocks = BracesInControlBlocksType.When_Necessary

        _promptForAlreadyConvertedCheckBox.Checked = ApplicationSettings.PromptIfAlreadyConverted
        ' This combo is not filled here. The stored action is used directly as the item index, and
        ' an index outside its items leaves the selection as it is.
        SelectIndex(_projectAlreadyConvertedComboBox, ApplicationSettings.ProjectAlreadyConvertedAction)
        ' The items have to be present before the next line, or SelectIndex finds a count of 0 and
        ' selects nothing.
        modVbtocs.LoadComboBox(_afterCheckingComboBox, ApplicationSettings.AfterCheckingOptions)
        SelectIndex(_afterCheckingComboBox, ApplicationSettings.AfterCheckingForProblemsAction)
        modVbtocs.LoadComboBox(_afterConvertingComboBox, ApplicationSettings.AfterConvertingOptions)
        SelectIndex(_afterConvertingComboBox, ApplicationSettings.AfterConvertingAction)
        _promptIfVisualStudioNotFoundCheckBox.Checked = ApplicationSettings.PromptIfVisualStudioNotFound

        ' Severities are ids 1 (critical) to 4 (low); the combo lists them in that order.
        SelectIndex(_minProblemSeverityComboBox, ApplicationSettings.MinProblemSeverity - 1)
        ' Same offset as the line above: a stored MinNoteSeverity of 3 selects index 2, while a
        ' stored 0 gives -1 and leaves the selection unchanged.
        SelectIndex(_minNoteSeverityComboBox, ApplicationSettings.MinNoteSeverity - 1)
        _warnConvertingHighSeverityProblemsCheckBox.Checked = ApplicationSettings.WarnConvertingHighSeverityProblems
        _warnOpeningCSharpProjectCheckBox.Checked = ApplicationSettings.WarnOpenCSharpProjectWithErrors

        ' The stored folder is shown as it is; it is trimmed only when SaveControlsToOptions
        ' writes it back.
        _targetFolderTextBox.Text = ApplicationSettings.DefaultTargetFolder
        _showProjectConversionOptionsScreenCheckBox.Checked = ApplicationSettings.ShowProjectConversionOptionsScreen

        ' One stored Boolean drives both radio buttons: True checks the non-linked button, False
        ' checks the linked one.
        _convertLinkedFilesToNonLinkedRadioButton.Checked = ApplicationSettings.ConvertLinkedFilesToNonLinked
        ' The second button is always the opposite of the first, and the folder box is editable
        ' only while linked files are copied.
        _convertLinkedFilesToLinkedRadioButton.Checked = Not _convertLinkedFilesToNonLinkedRadioButton.Checked
        _linkedFileFolderTemplateTextBox.Text = ApplicationSettings.LinkedFileTargetFolder
        _linkedFileFolderTemplateTextBox.Enabled = _convertLinkedFilesToNonLinkedRadioButton.Checked
        ' Refills the list view from the stored replacements.
        LoadSubstitutionList()

        ' Like the linked-files pair, one stored Boolean drives both buttons, and
        ' _flpInitializeWhenNecessary can be edited only while the when-necessary button is
        ' checked.
        _alwaysInitializeRadioButton.Checked = ApplicationSettings.AlwaysInitializeVariables
        _initializeWhenNecessaryRadioButton.Checked = Not _alwaysInitializeRadioButton.Checked
        _chkDetectDuringConversion.Checked = ApplicationSettings.DetectUnitializedVariables
        _chkRespondToCs0165.Checked = ApplicationSettings.RespondToCS0165
        ' This reads the radio button set two lines above, so it has to stay after it.
        _flpInitializeWhenNecessary.Enabled = _initializeWhenNecessaryRadioButton.Checked
        ' The sample shown depends on the radio button just set, so this call comes after it.
        UpdateVariableInitSample()
        _chkFixCompilerErrors.Checked = ApplicationSettings.FixCompilerErrors
        _chkUseOriginalConvertedLine.Checked = ApplicationSettings.UseOriginalConvertedLineIfError
        ' Raises OnMaxLengthChanged, which writes nothing while _isLoaded is False.
        _compilerPassesUpDown.Value = Math.Max(_compilerPassesUpDown.Minimum, Math.Min(_compilerPassesUpDown.Maximum, ApplicationSettings.CompilerPasses))
        ' The pass count is editable only while _chkFixCompilerErrors is checked.
        _compilerPassesFlowPanel.Enabled = _chkFixCompilerErrors.Checked
        ' FileEncoding is stored as a position in _encodingListBox, so reordering that list
        ' changes what every stored value means.
        SelectIndex(_encodingListBox, ApplicationSettings.FileEncoding)
        _chkDetectBom.Checked = ApplicationSettings.DetectBom
        _chkUseDynamic.Checked = ApplicationSettings.UseDynamicKeyword
        _chkHonorVBLineContinuations.Checked = ApplicationSettings.HonorVBLineContinuations
    End Sub

    ''' <summary>
    ''' Copies every control back into the settings; the Closed handler then stores them.
    ''' </summary>
    Private Sub SaveControlsToOptions()
        ' The reverse of LoadControlsFromOptions: each check box writes the Boolean setting it was
        ' filled from.
        ApplicationSettings.ConvertIsNothing = _isNothingCheckBox.Checked
        ApplicationSettings.ConvertChrFunction = _chrCheckBox.Checked
        ApplicationSettings.ConvertLenFunction = _lenCheckBox.Checked
        ApplicationSettings.ConvertUCaseFunction = _upperCaseCheckBox.Checked
        ApplicationSettings.ConvertLCaseFunction = _lowerCaseCheckBox.Checked
        ApplicationSettings.ConvertLeftFunction = _leftCheckBox.Checked
        ApplicationSettings.ConvertRightFunction = _rightCheckBox.Checked
        ApplicationSettings.ConvertRTrimFunction = _rightTrimCheckBox.Checked
        ApplicationSettings.ConvertLTrimFunction = _leftTrimCheckBox.Checked
        ApplicationSettings.ConvertTrimFunction = _trimCheckBox.Checked
        ApplicationSettings.ConvertMidFunction = _midCheckBox.Checked
        ApplicationSettings.ConvertReplaceFunction = _replaceCheckBox.Checked
        ApplicationSettings.ConvertSplitFunction = _splitCheckBox.Checked
        ApplicationSettings.ConvertJoinFunction = _joinCheckBox.Checked
        ApplicationSettings.ConvertMsgBoxFunction = _msgBoxCheckBox.Checked
        ApplicationSettings.ConvertUBoundFunction = _upperBoundCheckBox.Checked
        ApplicationSettings.ConvertLBoundFunction = _lowerBoundCheckBox.Checked
        ApplicationSettings.ConvertIIFFunction = _iifCheckBox.Checked
        ApplicationSettings.ConvertInStrFunction = _chkInStr.Checked

        ApplicationSettings.WithPropertyTempVar = _withPropertyCheckBox.Checked
        ApplicationSettings.WithMethodTempVar = _withMethodCheckBox.Checked
        ApplicationSettings.WithVariableTempVar = _withVariableCheckBox.Checked
        ApplicationSettings.WithUnknownTempVar = _withUnknownCheckBox.Checked

        ApplicationSettings.ConvertToPlusPlus = _plusPlusCheckBox.Checked
        ApplicationSettings.ConvertToMinusMinus = _minusMinusCheckBox.Checked
        ApplicationSettings.CreateTempVarForRef = _createTempForRefCheckBox.Checked
        ApplicationSettings.CommentOutDeadCode = _deadCodeCheckBox.Checked
        ApplicationSettings.ChangeByRefToByVal = _changeByRefToByValCheckBox.Checked
        ApplicationSettings.PutNonStaticInitializersIntoConstructors = _nonStaticInitializersCheckBox.Checked
        ApplicationSettings.SupressMissingXmlComments = _missingXmlCommentCheckBox.Checked
        ' NumericUpDown.Value is a Decimal. Convert.ToInt32 rounds it to the nearest integer, with
        ' halves going to the even neighbour, so 2.5 would become 2.
        ApplicationSettings.NbrParallelProcesses = Convert.ToInt32(_parallelProcessesUpDown.Value)

        ' Radio groups are written only through the checked button; if none is checked,
        ' IndentationChar keeps its stored value.
        If _spacesRadioButton.Checked Then ApplicationSettings.IndentationChar = IndentationCharType.Spaces
        If _tabsRadioButton.Checked Then ApplicationSettings.IndentationChar = IndentationCharType.Tabs
        ApplicationSettings.IndentationLength = Convert.ToInt32(_indentsUpDown.Value)
        ApplicationSettings.IndentBlockContents = _indentBlockContentsCheckBox.Checked
        ApplicationSettings.IndentOpeningClosingBraces = _indentOpeningClosingBracesCheckBox.Checked
        ApplicationSettings.IndentCaseLabels = _indentCaseLabelsCheckBox.Checked
        ApplicationSettings.IndentCaseContents = _indentCaseContentsCheckBox.Checked
        ' Only the checked button sets IndentLabels, so the three lines never conflict.
        If _labelsIndentNormallyRadioButton.Checked Then ApplicationSettings.IndentLabels = IndentLabelsType.Indent_Normally
        If _labelsOneIndentationLessRadioButton.Checked Then ApplicationSettings.IndentLabels = IndentLabelsType.One_Less_Than_Current
        If _labelsDontIndentRadioButton.Checked Then ApplicationSettings.IndentLabels = IndentLabelsType.Do_Not_Indent

        ApplicationSettings.OpeningBraceOnNewLineForTypes = _openingBraceNewLineTypesCheckBox.Checked
        ApplicationSettings.OpeningBraceOnNewLineForMethods = _openingBraceNewLineMethodsCheckBox.Checked
        ApplicationSettings.OpeningBraceOnNewLineForControlBlocks = _openingBraceNewLineControlBlocksCheckBox.Checked
        ApplicationSettings.ElseOnNewLine = _newLineElseCheckBox.Checked
        ApplicationSettings.CatchOnNewLine = _newLineCatchCheckBox.Checked
        ApplicationSettings.FinallyOnNewLine = _newLineFinallyCheckBox.Checked
        ' As with the other radio groups, no checked button means BracesInControlBlocks is left
        ' unchanged.
        If _alwaysUseBracesRadioButton.Checked Then ApplicationSettings.BracesInControlBlocks = BracesInControlBlocksType.Always
        If _useBracesWhenNecessaryRadioButton.Checked Then ApplicationSettings.BracesInControlBlocks = BracesInControlBlocksType.When_Necessary

        ApplicationSettings.PromptIfAlreadyConverted = _promptForAlreadyConvertedCheckBox.Checked
        ' SelectedIndex is -1 when nothing is selected, and the stored action is then kept rather
        ' than overwritten with -1.
        If _projectAlreadyConvertedComboBox.SelectedIndex >= 0 Then ApplicationSettings.ProjectAlreadyConvertedAction = _projectAlreadyConvertedComboBox.SelectedIndex
        If _afterCheckingComboBox.SelectedIndex >= 0 Then ApplicationSettings.AfterCheckingForProblemsAction = _afterCheckingComboBox.SelectedIndex
        If _afterConvertingComboBox.SelectedIndex >= 0 Then ApplicationSettings.AfterConvertingAction = _afterConvertingComboBox.SelectedIndex
        ApplicationSettings.PromptIfVisualStudioNotFound = _promptIfVisualStudioNotFoundCheckBox.Checked

        ' Index 0 maps to severity id 1: selecting the third entry, index 2, stores 3.
        If _minProblemSeverityComboBox.SelectedIndex >= 0 Then ApplicationSettings.MinProblemSeverity = _minProblemSeverityComboBox.SelectedIndex + 1
        If _minNoteSeverityComboBox.SelectedIndex >= 0 Then ApplicationSettings.MinNoteSeverity = _minNoteSeverityComboBox.SelectedIndex + 1
        ApplicationSettings.WarnConvertingHighSeverityProblems = _warnConvertingHighSeverityProblemsCheckBox.Checked
        ApplicationSettings.WarnOpenCSharpProjectWithErrors = _warnOpeningCSharpProjectCheckBox.Checked

        ' Leading and trailing spaces are dropped, so a path typed with trailing blanks is saved
        ' without them.
        ApplicationSettings.DefaultTargetFolder = _targetFolderTextBox.Text.Trim
        ApplicationSettings.ShowProjectConversionOptionsScreen = _showProjectConversionOptionsScreenCheckBox.Checked

        ' LinkedFileTargetFolder on the next line is saved even while its text box is disabled.
        ApplicationSettings.ConvertLinkedFilesToNonLinked = _convertLinkedFilesToNonLinkedRadioButton.Checked
        ApplicationSettings.LinkedFileTargetFolder = _linkedFileFolderTemplateTextBox.Text.Trim

        ' Only the first button is stored; the when-necessary button is derived from it again on
        ' the next load.
        ApplicationSettings.AlwaysInitializeVariables = _alwaysInitializeRadioButton.Checked
        ApplicationSettings.DetectUnitializedVariables = _chkDetectDuringConversion.Checked
        ApplicationSettings.RespondToCS0165 = _chkRespondToCs0165.Checked
        ApplicationSettings.FixCompilerErrors = _chkFixCompilerErrors.Checked
        ApplicationSettings.UseOriginalConvertedLineIfError = _chkUseOriginalConvertedLine.Checked
        ApplicationSettings.CompilerPasses = Convert.ToInt32(_compilerPassesUpDown.Value)
        ' A list with no selection keeps the stored FileEncoding.
        If _encodingListBox.SelectedIndex >= 0 Then ApplicationSettings.FileEncoding = _encodingListBox.SelectedIndex
        ApplicationSettings.DetectBom = _chkDetectBom.Checked
        ApplicationSettings.UseDynamicKeyword = _chkUseDynamic.Checked
        ApplicationSettings.HonorVBLineContinuations = _chkHonorVBLineContinuations.Checked
    End Sub

    ''' <summary>
    ''' Selects the entry at index when the list has it; otherwise the selection stays as it is.
    ''' </summary>
    Private Sub SelectIndex(ByVal ctl As ListControl, ByVal index As Integer)
        ' Reads the item count through the concrete type, because ListControl itself exposes none.
        ' A ListControl that is neither a ComboBox nor a ListBox fails the ListBox cast and
        ' throws. For a combo with 3 items, index 2 is selected, while 3 or -1 change nothing.
        Dim count As Integer
        If TypeOf ctl Is ComboBox Then count = CType(ctl, ComboBox).Items.Count Else count = CType(ctl, ListBox).Items.Count
        If index >= 0 AndAlso index < count Then ctl.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' The controls are filled before _isLoaded is set, so filling them saves nothing back. The
    ''' page shown first is the node named InitialNode, else the first one.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Has to run before _isLoaded is set, so the ValueChanged handlers skip the values set
            ' here.
            LoadControlsFromOptions()
            _isLoaded = True
            Dim found() As TreeNode = Nothing
            ' TreeNodeCollection.Find matches the node's Name, not its Text, and with True it also
            ' searches nested nodes.
            If InitialNode IsNot Nothing AndAlso InitialNode <> "" Then found = _optionsTreeView.Nodes.Find(InitialNode, True)
            If found IsNot Nothing AndAlso found.Length > 0 Then
                ' Setting SelectedNode raises AfterSelect, which shows the matching panel.
                _optionsTreeView.SelectedNode = found(0)
            ElseIf _optionsTreeView.Nodes.Count > 0 Then
                ' With no InitialNode, or one that matches no node, the first root node is shown.
                _optionsTreeView.SelectedNode = _optionsTreeView.Nodes(0)
            End If
            _optionsTreeView.ExpandAll()
        Catch ex As Exception
            ' Any failure in loading is passed to HandleException, and the form still opens.
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' modVbtocs.ChangeConversionOptions shows the wait cursor while this window opens; once it is
    ''' up, the cursor is normal again.
    ''' </summary>
    Private Sub frmOptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so the cursor is reset each time the
        ' window gains focus.
        modVbtocs.MouseNormal()
    End Sub

#End Region


#Region "Events"

    ''' <summary>
    ''' Closing by this button still raises Closed, whose handler copies every control into the
    ''' settings and saves them.
    ''' </summary>
    Private Sub OnCancelClicked(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles _closeButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on Closed. The controls and the substitution list go to ApplicationSettings
    ''' first, so SaveSettings persists them along with the other options. Errors are only
    ''' logged, because the form has already closed.
    ''' </summary>
    Private Sub ResetToDefaults(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Values already written by the change handlers (parallel processes, indentation length,
        ' compiler passes) are written again here from the same controls. SaveSubstitutionList
        ' comes before SaveSettings, so the list is stored with the rest.
        Try
            SaveControlsToOptions()
            SaveSubstitutionList()
            ApplicationSettings.SaveSettings()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles only _parallelProcessesUpDown; it writes at once instead of waiting for the form to
    ''' close.
    ''' </summary>
    Private Sub OnNumericValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _parallelProcessesUpDown.ValueChanged
        Try
            ' While _isLoaded is False nothing is written to ApplicationSettings, so filling the controls
            ' saves nothing back.
            If Not _isLoaded Then
                Return
            End If
            ' The value goes to NbrParallelProcesses. A sender of another type fails the cast, and
            ' the error is both shown and logged.
            Dim ctl As System.Windows.Forms.NumericUpDown = CType(sender, System.Windows.Forms.NumericUpDown)
            ApplicationSettings.NbrParallelProcesses = Convert.ToInt32(ctl.Value)
        Catch ex As Exception
            MsgBox(ex.ToString)
            HandleException(ex)
        End Try
    End Sub

    Private Sub OnOptionsTreeAfterSelect(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _optionsTreeView.AfterSelect
        ' Pages are chosen by the node's displayed Text. A node whose Text matches none of the
        ' resource strings reaches Case Else.
        Dim t As String = e.Node.Text

        Select Case t
            Case StringResources.GetString(729992754)
                ShowPanel(_generalFlowPanel)
            Case StringResources.GetString(729992716)
                ShowPanel(_vbNamespaceFlowPanel)
            Case StringResources.GetString(729992721)
                ShowPanel(_withFlowPanel)
            Case StringResources.GetString(729992585)
                ShowPanel(_csharpIndentationSplitContainer)
                ' Loads the indentation sample, keyed by a resource string, into
                ' _indentationEditor from the Text slot.
                LoadSampleIntoEditor(StringResources.GetString(730020067), Me._indentationEditor, CodeSamples.TextSlot.Text)
            Case StringResources.GetString(729992607)
                ShowPanel(_csharpBracesSplitContainer)
                ' Loads the braces sample the same way into _bracesEditor.
                LoadSampleIntoEditor(StringResources.GetString(730021191), Me._bracesEditor, CodeSamples.TextSlot.Text)
            Case StringResources.GetString(729992676)
                ' This node has no panel of its own: it selects a child node instead, which raises
                ' AfterSelect again from inside this handler. The child's panel is shown by that
                ' nested call, and ResizeGroupBoxes then runs twice.
                Me._optionsTreeView.SelectedNode = Me._optionsTreeView.Nodes(StringResources.GetString(730010983)).Nodes(StringResources.GetString(730010941))
            Case StringResources.GetString(729992853)
                ShowPanel(_programNavigationFlowPanel)
            Case StringResources.GetString(729992799)
                Me._optionsTreeView.SelectedNode = Me._optionsTreeView.Nodes(StringResources.GetString(730011094)).Nodes(StringResources.GetString(730011057))
            Case StringResources.GetString(729992608)
                ShowPanel(_notesProblemsFlowPanel)
            Case StringResources.GetString(729992956)
                ShowPanel(_targetFolderFlowPanel)
            Case StringResources.GetString(729992903)
                ShowPanel(_linkedFilesFlowPanel)
            Case StringResources.GetString(729992916)
                ShowPanel(_stringSubstitutionFlowPanel)
                ' ResizeLayout sizes the substitution controls from _stringSubstitutionFlowPanel,
                ' which has only just been docked Fill, so it runs after ShowPanel.
                ResizeLayout()
            Case StringResources.GetString(729992827)
                ShowPanel(_flowLayoutPanel7)
            Case StringResources.GetString(729992508)
                Me._optionsTreeView.SelectedNode = Me._optionsTreeView.Nodes(StringResources.GetString(730010802)).Nodes(StringResources.GetString(730010957))
            Case StringResources.GetString(729992648)
                ShowPanel(_compilerErrorCorrectionFlowPanel)
            Case StringResources.GetString(729992488)
                ShowPanel(_variableInitializationFlowPanel)
            Case Else
                ' Shows a message for an unknown page and leaves the current panel as it was.
                MsgBox(StringResources.GetString(730012599))
        End Select
        ' Runs after every branch, because the newly shown panel's group boxes take their widths
        ' from their parents.
        ResizeGroupBoxes()
    End Sub

    ''' <summary>
    ''' Every switchable panel must be hidden here, or it stays visible under the new one. The
    ''' chosen control is moved into _detailsPanel and docked Fill. A GroupBox docked this way is then
    ''' skipped by ResizeGroupBoxes.
    ''' </summary>
    Private Sub ShowPanel(ByVal ctl As System.Windows.Forms.Control)
        ' Adding a new page means adding its control both to this list and to the Select Case in
        ' OnOptionsTreeAfterSelect.
        Me._vbNamespaceFlowPanel.Visible = False
        Me._generalFlowPanel.Visible = False
        Me._withFlowPanel.Visible = False
        Me._csharpIndentationSplitContainer.Visible = False
        Me._csharpBracesSplitContainer.Visible = False
        Me._programNavigationFlowPanel.Visible = False
        Me._notesProblemsFlowPanel.Visible = False
        Me._targetFolderFlowPanel.Visible = False
        Me._linkedFilesFlowPanel.Visible = False
        Me._stringSubstitutionFlowPanel.Visible = False
        Me._flowLayoutPanel7.Visible = False
        Me._compilerErrorCorrectionFlowPanel.Visible = False
        Me._variableInitializationFlowPanel.Visible = False

        ' Reparenting moves the control out of wherever it was placed, so only _detailsPanel hosts
        ' it.
        ctl.Parent = Me._detailsPanel
        ctl.Visible = True
        ctl.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' A form resize widens or narrows every group box and re-lays the substitution page, even
    ''' while that page is hidden.
    ''' </summary>
    Private Sub OnLayoutRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeGroupBoxes()
        ResizeLayout()
    End Sub

    ''' <summary>
    ''' Each group box found that is not docked Fill is stretched to 5 pixels short of its parent's
    ''' right edge. With a parent 400 wide and Left 12, the width becomes 400 - 12 - 5 = 383.
    ''' </summary>
    Private Sub ResizeGroupBoxes()
        For Each ctl As GroupBox In FindGroupBoxes(Me)
            If ctl.Dock <> DockStyle.Fill Then
                ctl.Width = ctl.Parent.Width - ctl.Left - 5
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first but does not descend into a GroupBox, so a group box
    ''' nested inside another one is not returned.
    ''' </summary>
    Private Function FindGroupBoxes(ByVal ctl As Control) As List(Of GroupBox)
        Dim lResults As New List(Of GroupBox)
        Dim sc As Control

        For Each sc In ctl.Controls
            If TypeOf sc Is GroupBox Then
                lResults.Add(CType(sc, GroupBox))
            ElseIf sc.HasChildren Then
                lResults.AddRange(FindGroupBoxes(sc))
            End If
        Next
        Return lResults
    End Function

    Private Sub OnSplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _csharpIndentationSplitContainer.SplitterMoved
        ' An upper bound of 2 gives three elements, one for each group box on the indentation
        ' page.
        Dim dBoxes(2) As GroupBox
        dBoxes(0) = Me._indentCharLengthGroupBox
        dBoxes(1) = Me._indentTheFollowingGroupBox
        dBoxes(2) = Me._gotoLabelsGroupBox

        For Each b As GroupBox In dBoxes
            ' Each box is 10 pixels narrower than the splitter's left pane: a SplitterDistance of
            ' 300 gives width 290.
            b.Width = Me._csharpIndentationSplitContainer.SplitterDistance - 10
        Next
    End Sub

    ''' <summary>
    ''' Moving the main splitter changes the width of _detailsPanel, so every group box is resized.
    ''' </summary>
    Private Sub OnSplitterResized(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _optionsSplitContainer.SplitterMoved
        ResizeGroupBoxes()
    End Sub

    ''' <summary>
    ''' Writes nothing to the settings; it loads the sample keyed by the control's Name into
    ''' _indentationEditor.
    ''' </summary>
    Private Sub SaveSampleFromControl(ByVal ctl As Control)
        LoadSampleIntoEditor(ctl.Name, Me._indentationEditor, CodeSamples.TextSlot.Text)
    End Sub

    ''' <summary>
    ''' Same as SaveSampleFromControl, but targets _bracesEditor.
    ''' </summary>
    Private Sub SaveSecondSampleFromControl(ByVal ctl As Control)
        LoadSampleIntoEditor(ctl.Name, Me._bracesEditor, CodeSamples.TextSlot.Text)
    End Sub

    ''' <summary>
    ''' Looks up the sample by name in modVbtocs.Samples and shows the requested slot of it. The
    ''' code passes the Text slot for the indentation and braces samples and AltText for the
    ''' variable-initialization samples.
    ''' </summary>
    Private Sub LoadSampleIntoEditor(ByVal name As String, ByVal editor As ActiproSoftware.SyntaxEditor.SyntaxEditor, _
        ByVal listing As CodeSamples.TextSlot)
        ' A name with no entry in the samples clears the editor instead of failing.
        If modVbtocs.Samples Is Nothing OrElse Not modVbtocs.Samples.Controls.ContainsKey(name) Then
            editor.Text = String.Empty
            Return
        End If

        Dim text As String = modVbtocs.Samples.GetValue(name, listing)
        editor.Text = text
    End Sub

    ''' <summary>
    ''' Handles _indentsUpDown only after load: it stores the length at once, refreshes the unit
    ''' label and shows the sample for this control.
    ''' </summary>
    Private Sub OnFirstNumberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _indentsUpDown.ValueChanged
        If Not Me._isLoaded Then
            Return
        End If
        ApplicationSettings.IndentationLength = Convert.ToInt32(_indentsUpDown.Value)
        UpdateFirstNumberLabel()
        ' The sender's Name is used as the sample key. A control whose name has no entry in
        ' modVbtocs.Samples leaves _indentationEditor empty.
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Picks one of four label texts, by whether spaces are chosen and by whether the count is
    ''' exactly 1; tabs are assumed whenever the spaces button is unchecked.
    ''' </summary>
    Private Sub UpdateFirstNumberLabel()
        If _spacesRadioButton.Checked Then
            If _indentsUpDown.Value = 1 Then
                _tabSpaceLabel.Text = StringResources.GetString(730019845)
            Else
                _tabSpaceLabel.Text = StringResources.GetString(730012573)
            End If
        ElseIf _indentsUpDown.Value = 1 Then
            _tabSpaceLabel.Text = StringResources.GetString(730012650)
        Else
            _tabSpaceLabel.Text = StringResources.GetString(730012646)
        End If
    End Sub

    Private Sub OnSecondSplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _csharpBracesSplitContainer.SplitterMoved
        ResizeGroupBoxes()
    End Sub

    Private Sub CancelClosing(ByVal sender As Object, ByVal e As CancelEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Each indentation check box shows the sample named after itself whenever it is toggled,
    ''' including when LoadControlsFromOptions changes it.
    ''' </summary>
    Private Sub OnSampleControlChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _indentBlockContentsCheckBox.CheckedChanged
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _indentOpeningClosingBracesCheckBox.CheckedChanged
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _indentCaseLabelsCheckBox.CheckedChanged
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSampleControlChanged4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _indentCaseContentsCheckBox.CheckedChanged
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Switching between these buttons raises CheckedChanged on both the button that is cleared and
    ''' the one that is checked, so this runs twice, once with each sender's Name.
    ''' </summary>
    Private Sub OnSampleControlChanged5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _labelsIndentNormallyRadioButton.CheckedChanged, _labelsOneIndentationLessRadioButton.CheckedChanged, _labelsDontIndentRadioButton.CheckedChanged
        SaveSampleFromControl(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' The brace check boxes load their samples into _bracesEditor instead of _indentationEditor.
    ''' </summary>
    Private Sub OnSecondSampleChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _openingBraceNewLineTypesCheckBox.CheckedChanged, _openingBraceNewLineMethodsCheckBox.CheckedChanged, _openingBraceNewLineControlBlocksCheckBox.CheckedChanged
        SaveSecondSampleFromControl(CType(sender, Control))
    End Sub

    Private Sub OnSecondSampleChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _newLineElseCheckBox.CheckedChanged, _newLineCatchCheckBox.CheckedChanged, _newLineFinallyCheckBox.CheckedChanged
        SaveSecondSampleFromControl(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Checks the typed target folder before storing it in DefaultTargetFolder. An empty box is
    ''' ignored and leaves the stored value as it is.
    ''' </summary>
    Private Sub SaveSourcePath(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sPath As String = _targetFolderTextBox.Text.Trim()
            If sPath = String.Empty Then
                Return
            End If
            ' The path is upper-cased before the search, so the required text matches in any case;
            ' InStr returns 0 when it is absent. On either rejection DefaultTargetFolder keeps its old
            ' value, while the box still shows the rejected text.
            If InStr(sPath.ToUpper(), StringResources.GetString(730012631)) = 0 Then
                MsgBox(StringResources.GetString(730012473), MsgBoxStyle.Exclamation, StringResources.GetString(730012535))
                Return
            End If
            ' Runs only after the required-text check has passed; the first failing check shows
            ' its own message.
            If Not modVbtocs.IsValidPath(sPath) Then
                MsgBox(StringResources.GetString(730012337), MsgBoxStyle.Critical, StringResources.GetString(730012414))
                Return
            End If
            ApplicationSettings.DefaultTargetFolder = sPath
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This makes the same checks as SaveSourcePath, for LinkedFileTargetFolder, with its own
    ''' required text.
    ''' </summary>
    Private Sub SaveTargetPath(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sPath As String = _linkedFileFolderTemplateTextBox.Text.Trim()
            If sPath = String.Empty Then
                Return
            End If
            If InStr(sPath.ToUpper(), StringResources.GetString(730012369)) = 0 Then
                MsgBox(StringResources.GetString(730012216), MsgBoxStyle.Exclamation, StringResources.GetString(730012239))
                Return
            End If
            If Not modVbtocs.IsValidPath(sPath) Then
                MsgBox(StringResources.GetString(730012094), MsgBoxStyle.Critical, StringResources.GetString(730012239))
                Return
            End If
            ApplicationSettings.LinkedFileTargetFolder = sPath
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ResizeLayout()
        ' Each nested container is 10 pixels smaller than its host. The list also gives up room
        ' for _substitutionButtonsFlowPanel, the header panel and a 20-pixel margin.
        _stringReplacementsGroupBox.Height = _stringSubstitutionFlowPanel.Height - 10
        _stringReplacementsGroupBox.Width = _stringSubstitutionFlowPanel.Width - 10
        _stringReplacementsFlowPanel.Height = _stringReplacementsGroupBox.Height - 10
        _stringReplacementsFlowPanel.Width = _stringReplacementsGroupBox.Width - 10
        _stringSubstitutionsListView.Height = _stringReplacementsFlowPanel.Height - _substitutionButtonsFlowPanel.Height - _stringSubstitutionLabel.Height - 20
        _stringSubstitutionsListView.Width = _stringReplacementsFlowPanel.Width - 10
        ' The options column takes the width the other five columns leave, minus 5. A list 600
        ' wide with columns of 60, 150, 150, 60 and 60 leaves 600 - 480 - 5 = 115.
        Dim iWidth As Integer = _stringSubstitutionsListView.Width - _activeColumnHeader.Width - _findColumnHeader.Width - _replaceColumnHeader.Width - _typeColumnHeader.Width - _vbCsColumnHeader.Width - 5
        ' When the fixed columns are wider than the list, the options column is held at 10 pixels
        ' rather than a negative width.
        If iWidth < 0 Then
            iWidth = 10
        End If
        _optionsColumnHeader.Width = iWidth
    End Sub

#End Region


#Region "List View"

    ''' <summary>
    ''' The buttons, the menu items and ItemActivate all route to the same three methods, so each
    ''' action behaves the same from any of them.
    ''' </summary>
    Private Sub OnAddButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _addSubstitutionButton.Click
        AddSubstitution()
    End Sub

    Private Sub OnRemoveButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _removeSubstitutionButton.Click
        RemoveSubstitution()
    End Sub

    Private Sub OnEditButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _editSubstitutionButton.Click
        EditSubstitution()
    End Sub

    Private Sub OnAddItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _addSubstitutionMenuItem.Click
        AddSubstitution()
    End Sub

    Private Sub OnRemoveItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _removeSubstitutionMenuItem.Click
        RemoveSubstitution()
    End Sub

    Private Sub OnEditItemDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _editSubstitutionMenuItem.Click
        EditSubstitution()
    End Sub

    ''' <summary>
    ''' ItemActivate fires when an item is activated, by default by double-click or Enter, and opens
    ''' it for editing.
    ''' </summary>
    Private Sub OnEditItemActivated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _stringSubstitutionsListView.ItemActivate
        EditSubstitution()
    End Sub

    ''' <summary>
    ''' The dialog is handed _stringSubstitutionsListView with IsAdd True, and the list is saved
    ''' from whatever it holds afterwards.
    ''' </summary>
    Private Sub AddSubstitution()
        Try
            Dim frm As New frmStringSubstitution
            frm.ListView = Me._stringSubstitutionsListView
            frm.IsAdd = True
            frm.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frm.Dispose()

            ' The list is saved after the dialog closes, whatever its result, so whatever
            ' _stringSubstitutionsListView then holds is persisted.
            SaveSubstitutionList()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected item, even when several are selected, and saves the list
    ''' straight away.
    ''' </summary>
    Private Sub RemoveSubstitution()
        Try
            If Me._stringSubstitutionsListView.SelectedItems.Count > 0 Then
                Dim lvi As ListViewItem = Me._stringSubstitutionsListView.SelectedItems(0)
                If Not lvi Is Nothing Then
                    Me._stringSubstitutionsListView.Items.Remove(lvi)
                    SaveSubstitutionList()
                End If
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Edits only the first selected item. The dialog gets both the list view and that item, with
    ''' IsAdd False.
    ''' </summary>
    Private Sub EditSubstitution()
        Try
            If Me._stringSubstitutionsListView.SelectedItems.Count > 0 Then
                Dim lvi As ListViewItem = Me._stringSubstitutionsListView.SelectedItems(0)
                If Not lvi Is Nothing Then
                    Dim frm As New frmStringSubstitution
                    frm.IsAdd = False
                    frm.ListView = Me._stringSubstitutionsListView
                    frm.ListViewItem = lvi
                    frm.ShowDialog()
                    frm.Dispose()

                    SaveSubstitutionList()
                End If
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list view and rebuilds one item per stored replacement through
    ''' CreateListViewItem.
    ''' </summary>
    Private Sub LoadSubstitutionList()
        Dim lvi As ListViewItem
        Dim sb As StringReplacement
        Try
            ' Adding items with a check state raises ItemCheck; while _isClosing is True,
            ' OnSubstitutionItemCheck returns at once and neither changes the state nor saves.
            _isClosing = True
            Me._stringSubstitutionsListView.Items.Clear()
            For Each sb In ApplicationSettings.GetStringReplacements()
                lvi = sb.CreateListViewItem
                Me._stringSubstitutionsListView.Items.Add(lvi)
            Next
            _isClosing = False

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub UpdateSubstitutionButtons(ByVal sender As Object, ByVal e As System.EventArgs) Handles _stringSubstitutionsListView.SelectedIndexChanged
        Try
            ' _removeSubstitutionButton, _editSubstitutionButton and the matching menu items act on a selected item, so they are
            ' enabled only while one exists.
            If Me._stringSubstitutionsListView.SelectedItems.Count > 0 Then
                _removeSubstitutionButton.Enabled = True
                _editSubstitutionButton.Enabled = True
                _removeSubstitutionMenuItem.Enabled = True
                _editSubstitutionMenuItem.Enabled = True
            Else
                _removeSubstitutionButton.Enabled = False
                _editSubstitutionButton.Enabled = False
                _removeSubstitutionMenuItem.Enabled = False
                _editSubstitutionMenuItem.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SaveSubstitutionList()
        Dim sb As StringReplacement
        Dim alSubstitutions As New List(Of StringReplacement)
        Dim lvi As ListViewItem
        Dim o As Object
        Try
            ' Every item's Tag must hold a StringReplacement. If one does not, the cast throws,
            ' the error is logged and nothing reaches SetStringReplacements. An empty list saves an
            ' empty collection.
            For Each lvi In Me._stringSubstitutionsListView.Items
                o = lvi.Tag
                sb = CType(o, StringReplacement)
                alSubstitutions.Add(sb)
            Next
            ' Replaces the stored collection with one built from the list view, in the list's
            ' display order.
            ApplicationSettings.SetStringReplacements(alSubstitutions)

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A check change is accepted only when the mouse is at most 22 pixels from the list's left
    ''' edge. A change with the cursor at X 150 keeps CurrentValue, so the box does not change. At X
    ''' 10 the item's StringReplacement takes the new active state and the list is saved.
    ''' </summary>
    Private Sub OnSubstitutionItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles _stringSubstitutionsListView.ItemCheck
        If Me._isClosing Then Return
        Dim lvw As ListView
        Dim X As Integer
        Dim lvi As ListViewItem
        Dim sb As StringReplacement
        Dim o As Object
        lvw = CType(sender, ListView)
        ' Cursor.Position is in screen coordinates, so it is converted to the list's client
        ' coordinates before X is tested.
        Dim p As Point = lvw.PointToClient(System.Windows.Forms.Cursor.Position)
        X = p.X
        If X > 22 Then
            'not clicking checkbox
            e.NewValue = e.CurrentValue
        Else
            lvi = _stringSubstitutionsListView.Items(e.Index)
            o = lvi.Tag
            sb = CType(o, StringReplacement)
            ' Only CheckState.Checked counts as active; Unchecked and Indeterminate both set
            ' IsActive to False.
            sb.IsActive = (e.NewValue = CheckState.Checked)
            ' The changed replacement is put back into Tag before SaveSubstitutionList reads every
            ' Tag.
            lvi.Tag = sb
            SaveSubstitutionList()
        End If

    End Sub
#End Region

#Region "Variable Initialization Popup"
    ''' <summary>
    ''' Shows the AltText slot of the sample named after whichever initialization radio button is
    ''' checked; every other sample on this form uses the Text slot.
    ''' </summary>
    Private Sub UpdateVariableInitSample()
        Try
            ' The C# sample of the chosen radio button, kept in the code samples under its name.
            If Me._alwaysInitializeRadioButton.Checked Then
                LoadSampleIntoEditor(Me._alwaysInitializeRadioButton.Name, Me._csharpVariableInitializationEditor, CodeSamples.TextSlot.AltText)
            Else
                LoadSampleIntoEditor(Me._initializeWhenNecessaryRadioButton.Name, Me._csharpVariableInitializationEditor, CodeSamples.TextSlot.AltText)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Handles _compilerPassesUpDown: after load it stores the pass count at once, and the Closed
    ''' handler writes the same value again.
    ''' </summary>
    Private Sub OnMaxLengthChanged(sender As Object, e As EventArgs) Handles _compilerPassesUpDown.ValueChanged
        If Not Me._isLoaded Then
            Return
        End If
        ' Written to CompilerPasses only after load, from _compilerPassesUpDown.
        ApplicationSettings.CompilerPasses = Convert.ToInt32(_compilerPassesUpDown.Value)

    End Sub
End Class
