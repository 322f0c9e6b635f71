Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents _withFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _csharpBracesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _showWhitespaceBracesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _tabSpaceLabel As System.Windows.Forms.Label
    Friend WithEvents _indentationEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _bracesEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _csharpSyntaxLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents _notesAndProblemsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _notesProblemsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _minNoteSeverityLabel As System.Windows.Forms.Label
    Friend WithEvents _minNoteSeverityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _minProblemSeverityLabel As System.Windows.Forms.Label
    Friend WithEvents _minProblemSeverityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _notesProblemsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _warnConvertingHighSeverityProblemsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _warnOpeningCSharpProjectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _projectAlreadyConvertedComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _projectAlreadyConvertedLabel As System.Windows.Forms.Label
    Friend WithEvents _programNavigationTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _programNavigationLabel As System.Windows.Forms.Label
    Friend WithEvents _plusMinusFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _reduceDependenciesFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _vbNamespaceSelectAllNoneFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _convertVbCrLfFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _convertVbCrLfLabel As System.Windows.Forms.Label
    Friend WithEvents _vbCrLfOptionsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _otherFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _withStatementsLabel As System.Windows.Forms.Label
    Friend WithEvents _withCodeFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _indentCharLengthLabel As System.Windows.Forms.Label
    Friend WithEvents _indentCharLengthFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _bracesInControlBlocksLabel As System.Windows.Forms.Label
    Friend WithEvents _bracesInControlBlocksFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _miscOptionsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _notesFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _refAndOutLabel As System.Windows.Forms.Label
    Friend WithEvents _miscLabel As System.Windows.Forms.Label
    Friend WithEvents _dependencyNotesFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _reduceDependenciesLabel As System.Windows.Forms.Label
    Friend WithEvents _notesAndProblemsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _refAndOutFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _plusMinusGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _miscGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _refAndOutArgumentsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _reduceDependenciesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _vbNamespaceFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _programNavigationFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _programNavigationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _targetFolderTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _targetFolderFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _targetFoldersGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _targetFoldersTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _targetFolderLabel As System.Windows.Forms.Label
    Friend WithEvents _targetFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _targetFolderPathLabel As System.Windows.Forms.Label
    Friend WithEvents _targetFolderDetailsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _targetFolderSizeLabel As System.Windows.Forms.Label
    Friend WithEvents _targetFolderCountLabel As System.Windows.Forms.Label
    Friend WithEvents _targetFolderNameLabel As System.Windows.Forms.Label
    Friend WithEvents _targetFolderStatusLabel As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._stringSubstitutionContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._addSubstitutionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._removeSubstitutionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._editSubstitutionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._activeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._typeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._vbCsColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._findColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._replaceColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._optionsColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me._optionsSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._optionsTreeView = New System.Windows.Forms.TreeView()
        Me._detailsPanel = New System.Windows.Forms.Panel()
        Me._bottomFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._closeButton = New System.Windows.Forms.Button()
        Me._generalFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._plusMinusGroupBox = New System.Windows.Forms.GroupBox()
        Me._plusMinusFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._plusPlusCheckBox = New System.Windows.Forms.CheckBox()
        Me._minusMinusCheckBox = New System.Windows.Forms.CheckBox()
        Me._refAndOutArgumentsGroupBox = New System.Windows.Forms.GroupBox()
        Me._refAndOutFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._createTempForRefCheckBox = New System.Windows.Forms.CheckBox()
        Me._changeByRefToByValCheckBox = New System.Windows.Forms.CheckBox()
        Me._miscGroupBox = New System.Windows.Forms.GroupBox()
        Me._miscOptionsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._deadCodeCheckBox = New System.Windows.Forms.CheckBox()
        Me._nonStaticInitializersCheckBox = New System.Windows.Forms.CheckBox()
        Me._missingXmlCommentCheckBox = New System.Windows.Forms.CheckBox()
        Me._vbNamespaceFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._reduceDependenciesLabel = New System.Windows.Forms.Label()
        Me._reduceDependenciesGroupBox = New System.Windows.Forms.GroupBox()
        Me._dependencyNotesFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._isNothingCheckBox = New System.Windows.Forms.CheckBox()
        Me._chrCheckBox = New System.Windows.Forms.CheckBox()
        Me._lenCheckBox = New System.Windows.Forms.CheckBox()
        Me._upperCaseCheckBox = New System.Windows.Forms.CheckBox()
        Me._lowerCaseCheckBox = New System.Windows.Forms.CheckBox()
        Me._leftCheckBox = New System.Windows.Forms.CheckBox()
        Me._rightCheckBox = New System.Windows.Forms.CheckBox()
        Me._rightTrimCheckBox = New System.Windows.Forms.CheckBox()
        Me._leftTrimCheckBox = New System.Windows.Forms.CheckBox()
        Me._trimCheckBox = New System.Windows.Forms.CheckBox()
        Me._midCheckBox = New System.Windows.Forms.CheckBox()
        Me._replaceCheckBox = New System.Windows.Forms.CheckBox()
        Me._splitCheckBox = New System.Windows.Forms.CheckBox()
        Me._joinCheckBox = New System.Windows.Forms.CheckBox()
        Me._msgBoxCheckBox = New System.Windows.Forms.CheckBox()
        Me._upperBoundCheckBox = New System.Windows.Forms.CheckBox()
        Me._lowerBoundCheckBox = New System.Windows.Forms.CheckBox()
        Me._iifCheckBox = New System.Windows.Forms.CheckBox()
        Me._chkInStr = New System.Windows.Forms.CheckBox()
        Me._withFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._withGroupBox = New System.Windows.Forms.GroupBox()
        Me._withStatementsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._withStatementsLabel = New System.Windows.Forms.Label()
        Me._withPropertyCheckBox = New System.Windows.Forms.CheckBox()
        Me._withMethodCheckBox = New System.Windows.Forms.CheckBox()
        Me._withVariableCheckBox = New System.Windows.Forms.CheckBox()
        Me._withUnknownCheckBox = New System.Windows.Forms.CheckBox()
        Me._csharpIndentationSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._indentationFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._indentCharLengthGroupBox = New System.Windows.Forms.GroupBox()
        Me._indentCharLengthFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._spacesRadioButton = New System.Windows.Forms.RadioButton()
        Me._tabsRadioButton = New System.Windows.Forms.RadioButton()
        Me._indentsUpDown = New System.Windows.Forms.NumericUpDown()
        Me._tabSpaceLabel = New System.Windows.Forms.Label()
        Me._indentTheFollowingGroupBox = New System.Windows.Forms.GroupBox()
        Me._indentFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._indentBlockContentsCheckBox = New System.Windows.Forms.CheckBox()
        Me._indentOpeningClosingBracesCheckBox = New System.Windows.Forms.CheckBox()
        Me._indentCaseLabelsCheckBox = New System.Windows.Forms.CheckBox()
        Me._indentCaseContentsCheckBox = New System.Windows.Forms.CheckBox()
        Me._gotoLabelsGroupBox = New System.Windows.Forms.GroupBox()
        Me._gotoLabelsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._labelsIndentNormallyRadioButton = New System.Windows.Forms.RadioButton()
        Me._labelsOneIndentationLessRadioButton = New System.Windows.Forms.RadioButton()
        Me._labelsDontIndentRadioButton = New System.Windows.Forms.RadioButton()
        Me._csharpIndentGroupBox = New System.Windows.Forms.GroupBox()
        Me._indentationEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me._csharpBracesSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._bracesNewLinesFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._csharpBracesGroupBox = New System.Windows.Forms.GroupBox()
        Me._openingBraceFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._openingBraceNewLineTypesCheckBox = New System.Windows.Forms.CheckBox()
        Me._openingBraceNewLineMethodsCheckBox = New System.Windows.Forms.CheckBox()
        Me._openingBraceNewLineControlBlocksCheckBox = New System.Windows.Forms.CheckBox()
        Me._newLinesGroupBox = New System.Windows.Forms.GroupBox()
        Me._newLinesFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._newLineElseCheckBox = New System.Windows.Forms.CheckBox()
        Me._newLineCatchCheckBox = New System.Windows.Forms.CheckBox()
        Me._newLineFinallyCheckBox = New System.Windows.Forms.CheckBox()
        Me._bracesInControlBlocksGroupBox = New System.Windows.Forms.GroupBox()
        Me._bracesInControlBlocksFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._alwaysUseBracesRadioButton = New System.Windows.Forms.RadioButton()
        Me._useBracesWhenNecessaryRadioButton = New System.Windows.Forms.RadioButton()
        Me._bracesEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me._programNavigationFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._promptForAlreadyConvertedCheckBox = New System.Windows.Forms.CheckBox()
        Me._projectAlreadyConvertedLabel = New System.Windows.Forms.Label()
        Me._projectAlreadyConvertedComboBox = New System.Windows.Forms.ComboBox()
        Me._afterCheckingLabel = New System.Windows.Forms.Label()
        Me._afterCheckingComboBox = New System.Windows.Forms.ComboBox()
        Me._afterConvertingLabel = New System.Windows.Forms.Label()
        Me._afterConvertingComboBox = New System.Windows.Forms.ComboBox()
        Me._promptIfVisualStudioNotFoundCheckBox = New System.Windows.Forms.CheckBox()
        Me._programNavigationLabel = New System.Windows.Forms.Label()
        Me._parallelProcessesUpDown = New System.Windows.Forms.NumericUpDown()
        Me._notesProblemsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._minProblemSeverityLabel = New System.Windows.Forms.Label()
        Me._minProblemSeverityComboBox = New System.Windows.Forms.ComboBox()
        Me._minNoteSeverityLabel = New System.Windows.Forms.Label()
        Me._minNoteSeverityComboBox = New System.Windows.Forms.ComboBox()
        Me._warnConvertingHighSeverityProblemsCheckBox = New System.Windows.Forms.CheckBox()
        Me._warnOpeningCSharpProjectCheckBox = New System.Windows.Forms.CheckBox()
        Me._targetFolderFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._targetFolderLabel = New System.Windows.Forms.Label()
        Me._targetFolderTextBox = New System.Windows.Forms.TextBox()
        Me._targetFolderNoteLabel = New System.Windows.Forms.Label()
        Me._showProjectConversionOptionsScreenCheckBox = New System.Windows.Forms.CheckBox()
        Me._linkedFilesFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._linkedFilesHintLabel = New System.Windows.Forms.Label()
        Me._convertLinkedFilesToLinkedRadioButton = New System.Windows.Forms.RadioButton()
        Me._convertLinkedFilesToNonLinkedRadioButton = New System.Windows.Forms.RadioButton()
        Me._linkedFileFolderTemplateTextBox = New System.Windows.Forms.TextBox()
        Me._linkedFilesNoteLabel = New System.Windows.Forms.Label()
        Me._stringSubstitutionFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._stringReplacementsGroupBox = New System.Windows.Forms.GroupBox()
        Me._stringReplacementsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._stringSubstitutionLabel = New System.Windows.Forms.Label()
        Me._stringSubstitutionsListView = New System.Windows.Forms.ListView()
        Me._substitutionButtonsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._addSubstitutionButton = New System.Windows.Forms.Button()
        Me._removeSubstitutionButton = New System.Windows.Forms.Button()
        Me._editSubstitutionButton = New System.Windows.Forms.Button()
        Me._flowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me._label8 = New System.Windows.Forms.Label()
        Me._chkHonorVBLineContinuations = New System.Windows.Forms.CheckBox()
        Me._chkUseDynamic = New System.Windows.Forms.CheckBox()
        Me._encodingGroupBox = New System.Windows.Forms.GroupBox()
        Me._encodingFlowPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me._encodingListBox = New System.Windows.Forms.ListBox()
        Me._chkDetectBom = New System.Windows.Forms.CheckBox()
        Me._compilerErrorCorrectionFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._compilerErrorCorrectionLabel = New System.Windows.Forms.Label()
        Me._chkFixCompilerErrors = New System.Windows.Forms.CheckBox()
        Me._compilerPassesFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._compilerPassesLabel = New System.Windows.Forms.Label()
        Me._compilerPassesUpDown = New System.Windows.Forms.NumericUpDown()
        Me._chkUseOriginalConvertedLine = New System.Windows.Forms.CheckBox()
        Me._variableInitializationFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me._variableInitializationLabel = New System.Windows.Forms.Label()
        Me._alwaysInitializeRadioButton = New System.Windows.Forms.RadioButton()
        Me._initializeWhenNecessaryRadioButton = New System.Windows.Forms.RadioButton()
        Me._flpInitializeWhenNecessary = New System.Windows.Forms.FlowLayoutPanel()
        Me._chkDetectDuringConversion = New System.Windows.Forms.CheckBox()
        Me._chkRespondToCs0165 = New System.Windows.Forms.CheckBox()
        Me._csharpVariableInitializationEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992754))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992716))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992721))
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992585))
        TreeNode4.Name = StringResources.GetString(730010941)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992607))
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992676))
        TreeNode6.Name = StringResources.GetString(730010983)
        TreeNode6.Nodes.Add(TreeNode4)
        TreeNode6.Nodes.Add(TreeNode5)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992853))
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992608))
        TreeNode8.Name = StringResources.GetString(730011057)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992956))
        TreeNode9.Name = "Default Target Folder"
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992903))
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992799))
        TreeNode11.Name = StringResources.GetString(730011094)
        TreeNode11.Nodes.Add(TreeNode8)
        TreeNode11.Nodes.Add(TreeNode9)
        TreeNode11.Nodes.Add(TreeNode10)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992916))
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992827))
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992648))
        TreeNode14.Name = StringResources.GetString(730010957)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992488))
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringResources.GetString(729992508))
        TreeNode16.Name = StringResources.GetString(730010802)
        TreeNode16.Nodes.Add(TreeNode14)
        TreeNode16.Nodes.Add(TreeNode15)
        Me.SuspendLayout()
        '
        'optionsSplitContainer
        '
        Me._optionsSplitContainer.Name = "optionsSplitContainer"
        Me._optionsSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._optionsSplitContainer.Size = New System.Drawing.Size(780, 484)
        Me._optionsSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._optionsSplitContainer.SplitterDistance = 210
        Me.Controls.Add(Me._optionsSplitContainer)
        '
        'optionsTreeView
        '
        Me._optionsTreeView.Name = "optionsTreeView"
        Me._optionsTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._optionsTreeView.HideSelection = False
        Me._optionsSplitContainer.Panel1.Controls.Add(Me._optionsTreeView)
        '
        'detailsPanel
        '
        Me._detailsPanel.Name = "detailsPanel"
        Me._detailsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._optionsSplitContainer.Panel2.Controls.Add(Me._detailsPanel)
        '
        'bottomFlowPanel
        '
        Me._bottomFlowPanel.Name = "bottomFlowPanel"
        Me._bottomFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me._bottomFlowPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._bottomFlowPanel.Height = 36
        Me.Controls.Add(Me._bottomFlowPanel)
        '
        'closeButton
        '
        Me._closeButton.Name = "closeButton"
        Me._closeButton.Size = New System.Drawing.Size(80, 26)
        Me._closeButton.Text = "Close"
        Me._closeButton.UseVisualStyleBackColor = True
        Me._bottomFlowPanel.Controls.Add(Me._closeButton)
        '
        'generalFlowPanel
        '
        Me._generalFlowPanel.Name = "generalFlowPanel"
        Me._generalFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._generalFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._generalFlowPanel.AutoScroll = True
        Me._generalFlowPanel.WrapContents = False
        Me._generalFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._generalFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._generalFlowPanel)
        '
        'plusMinusGroupBox
        '
        Me._plusMinusGroupBox.Name = "plusMinusGroupBox"
        Me._plusMinusGroupBox.Size = New System.Drawing.Size(480, 72)
        Me._plusMinusGroupBox.Text = "Increment and decrement"
        Me._generalFlowPanel.Controls.Add(Me._plusMinusGroupBox)
        '
        'plusMinusFlowPanel
        '
        Me._plusMinusFlowPanel.Name = "plusMinusFlowPanel"
        Me._plusMinusFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._plusMinusFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._plusMinusGroupBox.Controls.Add(Me._plusMinusFlowPanel)
        '
        'plusPlusCheckBox
        '
        Me._plusPlusCheckBox.Name = "plusPlusCheckBox"
        Me._plusPlusCheckBox.AutoSize = True
        Me._plusPlusCheckBox.Text = "Convert x = x + 1 to x++"
        Me._plusPlusCheckBox.UseVisualStyleBackColor = True
        Me._plusMinusFlowPanel.Controls.Add(Me._plusPlusCheckBox)
        '
        'minusMinusCheckBox
        '
        Me._minusMinusCheckBox.Name = "minusMinusCheckBox"
        Me._minusMinusCheckBox.AutoSize = True
        Me._minusMinusCheckBox.Text = "Convert x = x - 1 to x--"
        Me._minusMinusCheckBox.UseVisualStyleBackColor = True
        Me._plusMinusFlowPanel.Controls.Add(Me._minusMinusCheckBox)
        '
        'refAndOutArgumentsGroupBox
        '
        Me._refAndOutArgumentsGroupBox.Name = "refAndOutArgumentsGroupBox"
        Me._refAndOutArgumentsGroupBox.Size = New System.Drawing.Size(480, 72)
        Me._refAndOutArgumentsGroupBox.Text = "ByRef arguments and parameters"
        Me._generalFlowPanel.Controls.Add(Me._refAndOutArgumentsGroupBox)
        '
        'refAndOutFlowPanel
        '
        Me._refAndOutFlowPanel.Name = "refAndOutFlowPanel"
        Me._refAndOutFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._refAndOutFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._refAndOutArgumentsGroupBox.Controls.Add(Me._refAndOutFlowPanel)
        '
        'createTempForRefCheckBox
        '
        Me._createTempForRefCheckBox.Name = "createTempForRefCheckBox"
        Me._createTempForRefCheckBox.AutoSize = True
        Me._createTempForRefCheckBox.Text = "Create a temporary variable for a ByRef argument that is not a variable"
        Me._createTempForRefCheckBox.UseVisualStyleBackColor = True
        Me._refAndOutFlowPanel.Controls.Add(Me._createTempForRefCheckBox)
        '
        'changeByRefToByValCheckBox
        '
        Me._changeByRefToByValCheckBox.Name = "changeByRefToByValCheckBox"
        Me._changeByRefToByValCheckBox.AutoSize = True
        Me._changeByRefToByValCheckBox.Text = "Change ByRef parameters that are never assigned to ByVal"
        Me._changeByRefToByValCheckBox.UseVisualStyleBackColor = True
        Me._refAndOutFlowPanel.Controls.Add(Me._changeByRefToByValCheckBox)
        '
        'miscGroupBox
        '
        Me._miscGroupBox.Name = "miscGroupBox"
        Me._miscGroupBox.Size = New System.Drawing.Size(480, 96)
        Me._miscGroupBox.Text = "Other"
        Me._generalFlowPanel.Controls.Add(Me._miscGroupBox)
        '
        'miscOptionsFlowPanel
        '
        Me._miscOptionsFlowPanel.Name = "miscOptionsFlowPanel"
        Me._miscOptionsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._miscOptionsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._miscGroupBox.Controls.Add(Me._miscOptionsFlowPanel)
        '
        'deadCodeCheckBox
        '
        Me._deadCodeCheckBox.Name = "deadCodeCheckBox"
        Me._deadCodeCheckBox.AutoSize = True
        Me._deadCodeCheckBox.Text = "Comment out dead code"
        Me._deadCodeCheckBox.UseVisualStyleBackColor = True
        Me._miscOptionsFlowPanel.Controls.Add(Me._deadCodeCheckBox)
        '
        'nonStaticInitializersCheckBox
        '
        Me._nonStaticInitializersCheckBox.Name = "nonStaticInitializersCheckBox"
        Me._nonStaticInitializersCheckBox.AutoSize = True
        Me._nonStaticInitializersCheckBox.Text = "Put the initializers of non-static fields into the constructors"
        Me._nonStaticInitializersCheckBox.UseVisualStyleBackColor = True
        Me._miscOptionsFlowPanel.Controls.Add(Me._nonStaticInitializersCheckBox)
        '
        'missingXmlCommentCheckBox
        '
        Me._missingXmlCommentCheckBox.Name = "missingXmlCommentCheckBox"
        Me._missingXmlCommentCheckBox.AutoSize = True
        Me._missingXmlCommentCheckBox.Text = "Suppress the warnings about missing XML comments"
        Me._missingXmlCommentCheckBox.UseVisualStyleBackColor = True
        Me._miscOptionsFlowPanel.Controls.Add(Me._missingXmlCommentCheckBox)
        '
        'vbNamespaceFlowPanel
        '
        Me._vbNamespaceFlowPanel.Name = "vbNamespaceFlowPanel"
        Me._vbNamespaceFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._vbNamespaceFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._vbNamespaceFlowPanel.AutoScroll = True
        Me._vbNamespaceFlowPanel.WrapContents = False
        Me._vbNamespaceFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._vbNamespaceFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._vbNamespaceFlowPanel)
        '
        'reduceDependenciesLabel
        '
        Me._reduceDependenciesLabel.Name = "reduceDependenciesLabel"
        Me._reduceDependenciesLabel.AutoSize = True
        Me._reduceDependenciesLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._reduceDependenciesLabel.Text = "Convert these Microsoft.VisualBasic functions into .NET Framework code:"
        Me._vbNamespaceFlowPanel.Controls.Add(Me._reduceDependenciesLabel)
        '
        'reduceDependenciesGroupBox
        '
        Me._reduceDependenciesGroupBox.Name = "reduceDependenciesGroupBox"
        Me._reduceDependenciesGroupBox.Size = New System.Drawing.Size(480, 270)
        Me._reduceDependenciesGroupBox.Text = "Functions"
        Me._vbNamespaceFlowPanel.Controls.Add(Me._reduceDependenciesGroupBox)
        '
        'dependencyNotesFlowPanel
        '
        Me._dependencyNotesFlowPanel.Name = "dependencyNotesFlowPanel"
        Me._dependencyNotesFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._dependencyNotesFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._reduceDependenciesGroupBox.Controls.Add(Me._dependencyNotesFlowPanel)
        '
        'isNothingCheckBox
        '
        Me._isNothingCheckBox.Name = "isNothingCheckBox"
        Me._isNothingCheckBox.AutoSize = True
        Me._isNothingCheckBox.Text = "IsNothing"
        Me._isNothingCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._isNothingCheckBox)
        '
        'chrCheckBox
        '
        Me._chrCheckBox.Name = "chrCheckBox"
        Me._chrCheckBox.AutoSize = True
        Me._chrCheckBox.Text = "Chr"
        Me._chrCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._chrCheckBox)
        '
        'lenCheckBox
        '
        Me._lenCheckBox.Name = "lenCheckBox"
        Me._lenCheckBox.AutoSize = True
        Me._lenCheckBox.Text = "Len"
        Me._lenCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._lenCheckBox)
        '
        'upperCaseCheckBox
        '
        Me._upperCaseCheckBox.Name = "upperCaseCheckBox"
        Me._upperCaseCheckBox.AutoSize = True
        Me._upperCaseCheckBox.Text = "UCase"
        Me._upperCaseCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._upperCaseCheckBox)
        '
        'lowerCaseCheckBox
        '
        Me._lowerCaseCheckBox.Name = "lowerCaseCheckBox"
        Me._lowerCaseCheckBox.AutoSize = True
        Me._lowerCaseCheckBox.Text = "LCase"
        Me._lowerCaseCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._lowerCaseCheckBox)
        '
        'leftCheckBox
        '
        Me._leftCheckBox.Name = "leftCheckBox"
        Me._leftCheckBox.AutoSize = True
        Me._leftCheckBox.Text = "Left"
        Me._leftCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._leftCheckBox)
        '
        'rightCheckBox
        '
        Me._rightCheckBox.Name = "rightCheckBox"
        Me._rightCheckBox.AutoSize = True
        Me._rightCheckBox.Text = "Right"
        Me._rightCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._rightCheckBox)
        '
        'rightTrimCheckBox
        '
        Me._rightTrimCheckBox.Name = "rightTrimCheckBox"
        Me._rightTrimCheckBox.AutoSize = True
        Me._rightTrimCheckBox.Text = "RTrim"
        Me._rightTrimCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._rightTrimCheckBox)
        '
        'leftTrimCheckBox
        '
        Me._leftTrimCheckBox.Name = "leftTrimCheckBox"
        Me._leftTrimCheckBox.AutoSize = True
        Me._leftTrimCheckBox.Text = "LTrim"
        Me._leftTrimCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._leftTrimCheckBox)
        '
        'trimCheckBox
        '
        Me._trimCheckBox.Name = "trimCheckBox"
        Me._trimCheckBox.AutoSize = True
        Me._trimCheckBox.Text = "Trim"
        Me._trimCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._trimCheckBox)
        '
        'midCheckBox
        '
        Me._midCheckBox.Name = "midCheckBox"
        Me._midCheckBox.AutoSize = True
        Me._midCheckBox.Text = "Mid"
        Me._midCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._midCheckBox)
        '
        'replaceCheckBox
        '
        Me._replaceCheckBox.Name = "replaceCheckBox"
        Me._replaceCheckBox.AutoSize = True
        Me._replaceCheckBox.Text = "Replace"
        Me._replaceCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._replaceCheckBox)
        '
        'splitCheckBox
        '
        Me._splitCheckBox.Name = "splitCheckBox"
        Me._splitCheckBox.AutoSize = True
        Me._splitCheckBox.Text = "Split"
        Me._splitCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._splitCheckBox)
        '
        'joinCheckBox
        '
        Me._joinCheckBox.Name = "joinCheckBox"
        Me._joinCheckBox.AutoSize = True
        Me._joinCheckBox.Text = "Join"
        Me._joinCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._joinCheckBox)
        '
        'msgBoxCheckBox
        '
        Me._msgBoxCheckBox.Name = "msgBoxCheckBox"
        Me._msgBoxCheckBox.AutoSize = True
        Me._msgBoxCheckBox.Text = "MsgBox"
        Me._msgBoxCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._msgBoxCheckBox)
        '
        'upperBoundCheckBox
        '
        Me._upperBoundCheckBox.Name = "upperBoundCheckBox"
        Me._upperBoundCheckBox.AutoSize = True
        Me._upperBoundCheckBox.Text = "UBound"
        Me._upperBoundCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._upperBoundCheckBox)
        '
        'lowerBoundCheckBox
        '
        Me._lowerBoundCheckBox.Name = "lowerBoundCheckBox"
        Me._lowerBoundCheckBox.AutoSize = True
        Me._lowerBoundCheckBox.Text = "LBound"
        Me._lowerBoundCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._lowerBoundCheckBox)
        '
        'iifCheckBox
        '
        Me._iifCheckBox.Name = "iifCheckBox"
        Me._iifCheckBox.AutoSize = True
        Me._iifCheckBox.Text = "IIf"
        Me._iifCheckBox.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._iifCheckBox)
        '
        'chkInStr
        '
        Me._chkInStr.Name = "chkInStr"
        Me._chkInStr.AutoSize = True
        Me._chkInStr.Text = "InStr"
        Me._chkInStr.UseVisualStyleBackColor = True
        Me._dependencyNotesFlowPanel.Controls.Add(Me._chkInStr)
        '
        'withFlowPanel
        '
        Me._withFlowPanel.Name = "withFlowPanel"
        Me._withFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._withFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._withFlowPanel.AutoScroll = True
        Me._withFlowPanel.WrapContents = False
        Me._withFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._withFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._withFlowPanel)
        '
        'withGroupBox
        '
        Me._withGroupBox.Name = "withGroupBox"
        Me._withGroupBox.Size = New System.Drawing.Size(480, 140)
        Me._withGroupBox.Text = "With statements"
        Me._withFlowPanel.Controls.Add(Me._withGroupBox)
        '
        'withStatementsFlowPanel
        '
        Me._withStatementsFlowPanel.Name = "withStatementsFlowPanel"
        Me._withStatementsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._withStatementsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._withGroupBox.Controls.Add(Me._withStatementsFlowPanel)
        '
        'withStatementsLabel
        '
        Me._withStatementsLabel.Name = "withStatementsLabel"
        Me._withStatementsLabel.AutoSize = True
        Me._withStatementsLabel.MaximumSize = New System.Drawing.Size(460, 0)
        Me._withStatementsLabel.Text = "Create a temporary variable for the object of a With statement when it is:"
        Me._withStatementsFlowPanel.Controls.Add(Me._withStatementsLabel)
        '
        'withPropertyCheckBox
        '
        Me._withPropertyCheckBox.Name = "withPropertyCheckBox"
        Me._withPropertyCheckBox.AutoSize = True
        Me._withPropertyCheckBox.Text = "a property"
        Me._withPropertyCheckBox.UseVisualStyleBackColor = True
        Me._withStatementsFlowPanel.Controls.Add(Me._withPropertyCheckBox)
        '
        'withMethodCheckBox
        '
        Me._withMethodCheckBox.Name = "withMethodCheckBox"
        Me._withMethodCheckBox.AutoSize = True
        Me._withMethodCheckBox.Text = "a method call"
        Me._withMethodCheckBox.UseVisualStyleBackColor = True
        Me._withStatementsFlowPanel.Controls.Add(Me._withMethodCheckBox)
        '
        'withVariableCheckBox
        '
        Me._withVariableCheckBox.Name = "withVariableCheckBox"
        Me._withVariableCheckBox.AutoSize = True
        Me._withVariableCheckBox.Text = "a variable"
        Me._withVariableCheckBox.UseVisualStyleBackColor = True
        Me._withStatementsFlowPanel.Controls.Add(Me._withVariableCheckBox)
        '
        'withUnknownCheckBox
        '
        Me._withUnknownCheckBox.Name = "withUnknownCheckBox"
        Me._withUnknownCheckBox.AutoSize = True
        Me._withUnknownCheckBox.Text = "anything else"
        Me._withUnknownCheckBox.UseVisualStyleBackColor = True
        Me._withStatementsFlowPanel.Controls.Add(Me._withUnknownCheckBox)
        '
        'csharpIndentationSplitContainer
        '
        Me._csharpIndentationSplitContainer.Name = "csharpIndentationSplitContainer"
        Me._csharpIndentationSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpIndentationSplitContainer.Size = New System.Drawing.Size(566, 484)
        Me._csharpIndentationSplitContainer.SplitterDistance = 330
        Me._csharpIndentationSplitContainer.Visible = False
        Me._detailsPanel.Controls.Add(Me._csharpIndentationSplitContainer)
        '
        'indentationFlowPanel
        '
        Me._indentationFlowPanel.Name = "indentationFlowPanel"
        Me._indentationFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._indentationFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._indentationFlowPanel.AutoScroll = True
        Me._indentationFlowPanel.WrapContents = False
        Me._csharpIndentationSplitContainer.Panel1.Controls.Add(Me._indentationFlowPanel)
        '
        'indentCharLengthGroupBox
        '
        Me._indentCharLengthGroupBox.Name = "indentCharLengthGroupBox"
        Me._indentCharLengthGroupBox.Size = New System.Drawing.Size(310, 80)
        Me._indentCharLengthGroupBox.Text = "Indentation"
        Me._indentationFlowPanel.Controls.Add(Me._indentCharLengthGroupBox)
        '
        'indentCharLengthFlowPanel
        '
        Me._indentCharLengthFlowPanel.Name = "indentCharLengthFlowPanel"
        Me._indentCharLengthFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
        Me._indentCharLengthFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._indentCharLengthGroupBox.Controls.Add(Me._indentCharLengthFlowPanel)
        '
        'spacesRadioButton
        '
        Me._spacesRadioButton.Name = "spacesRadioButton"
        Me._spacesRadioButton.AutoSize = True
        Me._spacesRadioButton.Text = "Spaces"
        Me._spacesRadioButton.UseVisualStyleBackColor = True
        Me._indentCharLengthFlowPanel.Controls.Add(Me._spacesRadioButton)
        '
        'tabsRadioButton
        '
        Me._tabsRadioButton.Name = "tabsRadioButton"
        Me._tabsRadioButton.AutoSize = True
        Me._tabsRadioButton.Text = "Tabs"
        Me._tabsRadioButton.UseVisualStyleBackColor = True
        Me._indentCharLengthFlowPanel.Controls.Add(Me._tabsRadioButton)
        '
        'indentsUpDown
        '
        Me._indentsUpDown.Name = "indentsUpDown"
        Me._indentsUpDown.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._indentsUpDown.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me._indentsUpDown.Width = 50
        Me._indentCharLengthFlowPanel.Controls.Add(Me._indentsUpDown)
        '
        'tabSpaceLabel
        '
        Me._tabSpaceLabel.Name = "tabSpaceLabel"
        Me._tabSpaceLabel.AutoSize = True
        Me._tabSpaceLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._indentCharLengthFlowPanel.Controls.Add(Me._tabSpaceLabel)
        '
        'indentTheFollowingGroupBox
        '
        Me._indentTheFollowingGroupBox.Name = "indentTheFollowingGroupBox"
        Me._indentTheFollowingGroupBox.Size = New System.Drawing.Size(310, 120)
        Me._indentTheFollowingGroupBox.Text = "Indent"
        Me._indentationFlowPanel.Controls.Add(Me._indentTheFollowingGroupBox)
        '
        'indentFlowPanel
        '
        Me._indentFlowPanel.Name = "indentFlowPanel"
        Me._indentFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._indentFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._indentTheFollowingGroupBox.Controls.Add(Me._indentFlowPanel)
        '
        'indentBlockContentsCheckBox
        '
        Me._indentBlockContentsCheckBox.Name = "indentBlockContentsCheckBox"
        Me._indentBlockContentsCheckBox.AutoSize = True
        Me._indentBlockContentsCheckBox.Text = "Block contents"
        Me._indentBlockContentsCheckBox.UseVisualStyleBackColor = True
        Me._indentFlowPanel.Controls.Add(Me._indentBlockContentsCheckBox)
        '
        'indentOpeningClosingBracesCheckBox
        '
        Me._indentOpeningClosingBracesCheckBox.Name = "indentOpeningClosingBracesCheckBox"
        Me._indentOpeningClosingBracesCheckBox.AutoSize = True
        Me._indentOpeningClosingBracesCheckBox.Text = "Opening and closing braces"
        Me._indentOpeningClosingBracesCheckBox.UseVisualStyleBackColor = True
        Me._indentFlowPanel.Controls.Add(Me._indentOpeningClosingBracesCheckBox)
        '
        'indentCaseLabelsCheckBox
        '
        Me._indentCaseLabelsCheckBox.Name = "indentCaseLabelsCheckBox"
        Me._indentCaseLabelsCheckBox.AutoSize = True
        Me._indentCaseLabelsCheckBox.Text = "Case labels"
        Me._indentCaseLabelsCheckBox.UseVisualStyleBackColor = True
        Me._indentFlowPanel.Controls.Add(Me._indentCaseLabelsCheckBox)
        '
        'indentCaseContentsCheckBox
        '
        Me._indentCaseContentsCheckBox.Name = "indentCaseContentsCheckBox"
        Me._indentCaseContentsCheckBox.AutoSize = True
        Me._indentCaseContentsCheckBox.Text = "Case contents"
        Me._indentCaseContentsCheckBox.UseVisualStyleBackColor = True
        Me._indentFlowPanel.Controls.Add(Me._indentCaseContentsCheckBox)
        '
        'gotoLabelsGroupBox
        '
        Me._gotoLabelsGroupBox.Name = "gotoLabelsGroupBox"
        Me._gotoLabelsGroupBox.Size = New System.Drawing.Size(310, 96)
        Me._gotoLabelsGroupBox.Text = "Goto labels"
        Me._indentationFlowPanel.Controls.Add(Me._gotoLabelsGroupBox)
        '
        'gotoLabelsFlowPanel
        '
        Me._gotoLabelsFlowPanel.Name = "gotoLabelsFlowPanel"
        Me._gotoLabelsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._gotoLabelsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gotoLabelsGroupBox.Controls.Add(Me._gotoLabelsFlowPanel)
        '
        'labelsIndentNormallyRadioButton
        '
        Me._labelsIndentNormallyRadioButton.Name = "labelsIndentNormallyRadioButton"
        Me._labelsIndentNormallyRadioButton.AutoSize = True
        Me._labelsIndentNormallyRadioButton.Text = "Indent normally"
        Me._labelsIndentNormallyRadioButton.UseVisualStyleBackColor = True
        Me._gotoLabelsFlowPanel.Controls.Add(Me._labelsIndentNormallyRadioButton)
        '
        'labelsOneIndentationLessRadioButton
        '
        Me._labelsOneIndentationLessRadioButton.Name = "labelsOneIndentationLessRadioButton"
        Me._labelsOneIndentationLessRadioButton.AutoSize = True
        Me._labelsOneIndentationLessRadioButton.Text = "One indentation less than the current"
        Me._labelsOneIndentationLessRadioButton.UseVisualStyleBackColor = True
        Me._gotoLabelsFlowPanel.Controls.Add(Me._labelsOneIndentationLessRadioButton)
        '
        'labelsDontIndentRadioButton
        '
        Me._labelsDontIndentRadioButton.Name = "labelsDontIndentRadioButton"
        Me._labelsDontIndentRadioButton.AutoSize = True
        Me._labelsDontIndentRadioButton.Text = "Do not indent"
        Me._labelsDontIndentRadioButton.UseVisualStyleBackColor = True
        Me._gotoLabelsFlowPanel.Controls.Add(Me._labelsDontIndentRadioButton)
        '
        'csharpIndentGroupBox
        '
        Me._csharpIndentGroupBox.Name = "csharpIndentGroupBox"
        Me._csharpIndentGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpIndentGroupBox.Text = "Sample"
        Me._csharpIndentationSplitContainer.Panel2.Controls.Add(Me._csharpIndentGroupBox)
        '
        'indentationEditor
        '
        Me._indentationEditor.Name = "indentationEditor"
        Me._indentationEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpIndentGroupBox.Controls.Add(Me._indentationEditor)
        '
        'csharpBracesSplitContainer
        '
        Me._csharpBracesSplitContainer.Name = "csharpBracesSplitContainer"
        Me._csharpBracesSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpBracesSplitContainer.Size = New System.Drawing.Size(566, 484)
        Me._csharpBracesSplitContainer.SplitterDistance = 330
        Me._csharpBracesSplitContainer.Visible = False
        Me._detailsPanel.Controls.Add(Me._csharpBracesSplitContainer)
        '
        'bracesNewLinesFlowPanel
        '
        Me._bracesNewLinesFlowPanel.Name = "bracesNewLinesFlowPanel"
        Me._bracesNewLinesFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._bracesNewLinesFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._bracesNewLinesFlowPanel.AutoScroll = True
        Me._bracesNewLinesFlowPanel.WrapContents = False
        Me._csharpBracesSplitContainer.Panel1.Controls.Add(Me._bracesNewLinesFlowPanel)
        '
        'csharpBracesGroupBox
        '
        Me._csharpBracesGroupBox.Name = "csharpBracesGroupBox"
        Me._csharpBracesGroupBox.Size = New System.Drawing.Size(310, 96)
        Me._csharpBracesGroupBox.Text = "Opening brace on a new line for"
        Me._bracesNewLinesFlowPanel.Controls.Add(Me._csharpBracesGroupBox)
        '
        'openingBraceFlowPanel
        '
        Me._openingBraceFlowPanel.Name = "openingBraceFlowPanel"
        Me._openingBraceFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._openingBraceFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpBracesGroupBox.Controls.Add(Me._openingBraceFlowPanel)
        '
        'openingBraceNewLineTypesCheckBox
        '
        Me._openingBraceNewLineTypesCheckBox.Name = "openingBraceNewLineTypesCheckBox"
        Me._openingBraceNewLineTypesCheckBox.AutoSize = True
        Me._openingBraceNewLineTypesCheckBox.Text = "Types"
        Me._openingBraceNewLineTypesCheckBox.UseVisualStyleBackColor = True
        Me._openingBraceFlowPanel.Controls.Add(Me._openingBraceNewLineTypesCheckBox)
        '
        'openingBraceNewLineMethodsCheckBox
        '
        Me._openingBraceNewLineMethodsCheckBox.Name = "openingBraceNewLineMethodsCheckBox"
        Me._openingBraceNewLineMethodsCheckBox.AutoSize = True
        Me._openingBraceNewLineMethodsCheckBox.Text = "Methods and properties"
        Me._openingBraceNewLineMethodsCheckBox.UseVisualStyleBackColor = True
        Me._openingBraceFlowPanel.Controls.Add(Me._openingBraceNewLineMethodsCheckBox)
        '
        'openingBraceNewLineControlBlocksCheckBox
        '
        Me._openingBraceNewLineControlBlocksCheckBox.Name = "openingBraceNewLineControlBlocksCheckBox"
        Me._openingBraceNewLineControlBlocksCheckBox.AutoSize = True
        Me._openingBraceNewLineControlBlocksCheckBox.Text = "Control blocks"
        Me._openingBraceNewLineControlBlocksCheckBox.UseVisualStyleBackColor = True
        Me._openingBraceFlowPanel.Controls.Add(Me._openingBraceNewLineControlBlocksCheckBox)
        '
        'newLinesGroupBox
        '
        Me._newLinesGroupBox.Name = "newLinesGroupBox"
        Me._newLinesGroupBox.Size = New System.Drawing.Size(310, 96)
        Me._newLinesGroupBox.Text = "On a new line"
        Me._bracesNewLinesFlowPanel.Controls.Add(Me._newLinesGroupBox)
        '
        'newLinesFlowPanel
        '
        Me._newLinesFlowPanel.Name = "newLinesFlowPanel"
        Me._newLinesFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._newLinesFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._newLinesGroupBox.Controls.Add(Me._newLinesFlowPanel)
        '
        'newLineElseCheckBox
        '
        Me._newLineElseCheckBox.Name = "newLineElseCheckBox"
        Me._newLineElseCheckBox.AutoSize = True
        Me._newLineElseCheckBox.Text = "else"
        Me._newLineElseCheckBox.UseVisualStyleBackColor = True
        Me._newLinesFlowPanel.Controls.Add(Me._newLineElseCheckBox)
        '
        'newLineCatchCheckBox
        '
        Me._newLineCatchCheckBox.Name = "newLineCatchCheckBox"
        Me._newLineCatchCheckBox.AutoSize = True
        Me._newLineCatchCheckBox.Text = "catch"
        Me._newLineCatchCheckBox.UseVisualStyleBackColor = True
        Me._newLinesFlowPanel.Controls.Add(Me._newLineCatchCheckBox)
        '
        'newLineFinallyCheckBox
        '
        Me._newLineFinallyCheckBox.Name = "newLineFinallyCheckBox"
        Me._newLineFinallyCheckBox.AutoSize = True
        Me._newLineFinallyCheckBox.Text = "finally"
        Me._newLineFinallyCheckBox.UseVisualStyleBackColor = True
        Me._newLinesFlowPanel.Controls.Add(Me._newLineFinallyCheckBox)
        '
        'bracesInControlBlocksGroupBox
        '
        Me._bracesInControlBlocksGroupBox.Name = "bracesInControlBlocksGroupBox"
        Me._bracesInControlBlocksGroupBox.Size = New System.Drawing.Size(310, 72)
        Me._bracesInControlBlocksGroupBox.Text = "Braces around one statement in a control block"
        Me._bracesNewLinesFlowPanel.Controls.Add(Me._bracesInControlBlocksGroupBox)
        '
        'bracesInControlBlocksFlowPanel
        '
        Me._bracesInControlBlocksFlowPanel.Name = "bracesInControlBlocksFlowPanel"
        Me._bracesInControlBlocksFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._bracesInControlBlocksFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._bracesInControlBlocksGroupBox.Controls.Add(Me._bracesInControlBlocksFlowPanel)
        '
        'alwaysUseBracesRadioButton
        '
        Me._alwaysUseBracesRadioButton.Name = "alwaysUseBracesRadioButton"
        Me._alwaysUseBracesRadioButton.AutoSize = True
        Me._alwaysUseBracesRadioButton.Text = "Always"
        Me._alwaysUseBracesRadioButton.UseVisualStyleBackColor = True
        Me._bracesInControlBlocksFlowPanel.Controls.Add(Me._alwaysUseBracesRadioButton)
        '
        'useBracesWhenNecessaryRadioButton
        '
        Me._useBracesWhenNecessaryRadioButton.Name = "useBracesWhenNecessaryRadioButton"
        Me._useBracesWhenNecessaryRadioButton.AutoSize = True
        Me._useBracesWhenNecessaryRadioButton.Text = "Only when necessary"
        Me._useBracesWhenNecessaryRadioButton.UseVisualStyleBackColor = True
        Me._bracesInControlBlocksFlowPanel.Controls.Add(Me._useBracesWhenNecessaryRadioButton)
        '
        'bracesEditor
        '
        Me._bracesEditor.Name = "bracesEditor"
        Me._bracesEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me._csharpBracesSplitContainer.Panel2.Controls.Add(Me._bracesEditor)
        '
        'programNavigationFlowPanel
        '
        Me._programNavigationFlowPanel.Name = "programNavigationFlowPanel"
        Me._programNavigationFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._programNavigationFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._programNavigationFlowPanel.AutoScroll = True
        Me._programNavigationFlowPanel.WrapContents = False
        Me._programNavigationFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._programNavigationFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._programNavigationFlowPanel)
        '
        'promptForAlreadyConvertedCheckBox
        '
        Me._promptForAlreadyConvertedCheckBox.Name = "promptForAlreadyConvertedCheckBox"
        Me._promptForAlreadyConvertedCheckBox.AutoSize = True
        Me._promptForAlreadyConvertedCheckBox.Text = "Ask what to do when a project to convert was converted before"
        Me._promptForAlreadyConvertedCheckBox.UseVisualStyleBackColor = True
        Me._programNavigationFlowPanel.Controls.Add(Me._promptForAlreadyConvertedCheckBox)
        '
        'projectAlreadyConvertedLabel
        '
        Me._projectAlreadyConvertedLabel.Name = "projectAlreadyConvertedLabel"
        Me._projectAlreadyConvertedLabel.AutoSize = True
        Me._projectAlreadyConvertedLabel.Text = "When a project was converted before:"
        Me._programNavigationFlowPanel.Controls.Add(Me._projectAlreadyConvertedLabel)
        '
        'projectAlreadyConvertedComboBox
        '
        Me._projectAlreadyConvertedComboBox.Name = "projectAlreadyConvertedComboBox"
        Me._projectAlreadyConvertedComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._projectAlreadyConvertedComboBox.Width = 380
        Me._projectAlreadyConvertedComboBox.Items.AddRange(New Object() {"Prompt how to proceed", "Automatically show previous conversion results", "Automatically convert again"})
        Me._programNavigationFlowPanel.Controls.Add(Me._projectAlreadyConvertedComboBox)
        '
        'afterCheckingLabel
        '
        Me._afterCheckingLabel.Name = "afterCheckingLabel"
        Me._afterCheckingLabel.AutoSize = True
        Me._afterCheckingLabel.Text = "After a project is checked for problems:"
        Me._programNavigationFlowPanel.Controls.Add(Me._afterCheckingLabel)
        '
        'afterCheckingComboBox
        '
        Me._afterCheckingComboBox.Name = "afterCheckingComboBox"
        Me._afterCheckingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._afterCheckingComboBox.Width = 380
        Me._programNavigationFlowPanel.Controls.Add(Me._afterCheckingComboBox)
        '
        'afterConvertingLabel
        '
        Me._afterConvertingLabel.Name = "afterConvertingLabel"
        Me._afterConvertingLabel.AutoSize = True
        Me._afterConvertingLabel.Text = "After a project is converted:"
        Me._programNavigationFlowPanel.Controls.Add(Me._afterConvertingLabel)
        '
        'afterConvertingComboBox
        '
        Me._afterConvertingComboBox.Name = "afterConvertingComboBox"
        Me._afterConvertingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._afterConvertingComboBox.Width = 380
        Me._programNavigationFlowPanel.Controls.Add(Me._afterConvertingComboBox)
        '
        'promptIfVisualStudioNotFoundCheckBox
        '
        Me._promptIfVisualStudioNotFoundCheckBox.Name = "promptIfVisualStudioNotFoundCheckBox"
        Me._promptIfVisualStudioNotFoundCheckBox.AutoSize = True
        Me._promptIfVisualStudioNotFoundCheckBox.Text = "Tell me when the Visual Studio version a project needs is not installed"
        Me._promptIfVisualStudioNotFoundCheckBox.UseVisualStyleBackColor = True
        Me._programNavigationFlowPanel.Controls.Add(Me._promptIfVisualStudioNotFoundCheckBox)
        '
        'programNavigationLabel
        '
        Me._programNavigationLabel.Name = "programNavigationLabel"
        Me._programNavigationLabel.AutoSize = True
        Me._programNavigationLabel.Text = "Number of projects converted at the same time:"
        Me._programNavigationFlowPanel.Controls.Add(Me._programNavigationLabel)
        '
        'parallelProcessesUpDown
        '
        Me._parallelProcessesUpDown.Name = "parallelProcessesUpDown"
        Me._parallelProcessesUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._parallelProcessesUpDown.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me._parallelProcessesUpDown.Width = 50
        Me._programNavigationFlowPanel.Controls.Add(Me._parallelProcessesUpDown)
        '
        'notesProblemsFlowPanel
        '
        Me._notesProblemsFlowPanel.Name = "notesProblemsFlowPanel"
        Me._notesProblemsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._notesProblemsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._notesProblemsFlowPanel.AutoScroll = True
        Me._notesProblemsFlowPanel.WrapContents = False
        Me._notesProblemsFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._notesProblemsFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._notesProblemsFlowPanel)
        '
        'minProblemSeverityLabel
        '
        Me._minProblemSeverityLabel.Name = "minProblemSeverityLabel"
        Me._minProblemSeverityLabel.AutoSize = True
        Me._minProblemSeverityLabel.Text = "Show problems of this severity and higher:"
        Me._notesProblemsFlowPanel.Controls.Add(Me._minProblemSeverityLabel)
        '
        'minProblemSeverityComboBox
        '
        Me._minProblemSeverityComboBox.Name = "minProblemSeverityComboBox"
        Me._minProblemSeverityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._minProblemSeverityComboBox.Width = 200
        Me._minProblemSeverityComboBox.Items.AddRange(New Object() {"Critical", "High", "Medium", "Low"})
        Me._notesProblemsFlowPanel.Controls.Add(Me._minProblemSeverityComboBox)
        '
        'minNoteSeverityLabel
        '
        Me._minNoteSeverityLabel.Name = "minNoteSeverityLabel"
        Me._minNoteSeverityLabel.AutoSize = True
        Me._minNoteSeverityLabel.Text = "Show notes of this severity and higher:"
        Me._notesProblemsFlowPanel.Controls.Add(Me._minNoteSeverityLabel)
        '
        'minNoteSeverityComboBox
        '
        Me._minNoteSeverityComboBox.Name = "minNoteSeverityComboBox"
        Me._minNoteSeverityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._minNoteSeverityComboBox.Width = 200
        Me._minNoteSeverityComboBox.Items.AddRange(New Object() {"Critical", "High", "Medium", "Low"})
        Me._notesProblemsFlowPanel.Controls.Add(Me._minNoteSeverityComboBox)
        '
        'warnConvertingHighSeverityProblemsCheckBox
        '
        Me._warnConvertingHighSeverityProblemsCheckBox.Name = "warnConvertingHighSeverityProblemsCheckBox"
        Me._warnConvertingHighSeverityProblemsCheckBox.AutoSize = True
        Me._warnConvertingHighSeverityProblemsCheckBox.Text = "Warn before converting a project with critical or high severity problems"
        Me._warnConvertingHighSeverityProblemsCheckBox.UseVisualStyleBackColor = True
        Me._notesProblemsFlowPanel.Controls.Add(Me._warnConvertingHighSeverityProblemsCheckBox)
        '
        'warnOpeningCSharpProjectCheckBox
        '
        Me._warnOpeningCSharpProjectCheckBox.Name = "warnOpeningCSharpProjectCheckBox"
        Me._warnOpeningCSharpProjectCheckBox.AutoSize = True
        Me._warnOpeningCSharpProjectCheckBox.Text = "Warn before opening a C# project that has compiler errors"
        Me._warnOpeningCSharpProjectCheckBox.UseVisualStyleBackColor = True
        Me._notesProblemsFlowPanel.Controls.Add(Me._warnOpeningCSharpProjectCheckBox)
        '
        'targetFolderFlowPanel
        '
        Me._targetFolderFlowPanel.Name = "targetFolderFlowPanel"
        Me._targetFolderFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._targetFolderFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._targetFolderFlowPanel.AutoScroll = True
        Me._targetFolderFlowPanel.WrapContents = False
        Me._targetFolderFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._targetFolderFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._targetFolderFlowPanel)
        '
        'targetFolderLabel
        '
        Me._targetFolderLabel.Name = "targetFolderLabel"
        Me._targetFolderLabel.AutoSize = True
        Me._targetFolderLabel.Text = "Default target folder:"
        Me._targetFolderFlowPanel.Controls.Add(Me._targetFolderLabel)
        '
        'targetFolderTextBox
        '
        Me._targetFolderTextBox.Name = "targetFolderTextBox"
        Me._targetFolderTextBox.Width = 470
        Me._targetFolderFlowPanel.Controls.Add(Me._targetFolderTextBox)
        '
        'targetFolderNoteLabel
        '
        Me._targetFolderNoteLabel.Name = "targetFolderNoteLabel"
        Me._targetFolderNoteLabel.AutoSize = True
        Me._targetFolderNoteLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._targetFolderNoteLabel.Text = "Each project is converted into a folder named after it in this folder. When it is empty, a project is converted into a folder named CS beside its project file."
        Me._targetFolderFlowPanel.Controls.Add(Me._targetFolderNoteLabel)
        '
        'showProjectConversionOptionsScreenCheckBox
        '
        Me._showProjectConversionOptionsScreenCheckBox.Name = "showProjectConversionOptionsScreenCheckBox"
        Me._showProjectConversionOptionsScreenCheckBox.AutoSize = True
        Me._showProjectConversionOptionsScreenCheckBox.Text = "Show the project options screen before each conversion"
        Me._showProjectConversionOptionsScreenCheckBox.UseVisualStyleBackColor = True
        Me._targetFolderFlowPanel.Controls.Add(Me._showProjectConversionOptionsScreenCheckBox)
        '
        'linkedFilesFlowPanel
        '
        Me._linkedFilesFlowPanel.Name = "linkedFilesFlowPanel"
        Me._linkedFilesFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._linkedFilesFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._linkedFilesFlowPanel.AutoScroll = True
        Me._linkedFilesFlowPanel.WrapContents = False
        Me._linkedFilesFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._linkedFilesFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._linkedFilesFlowPanel)
        '
        'linkedFilesHintLabel
        '
        Me._linkedFilesHintLabel.Name = "linkedFilesHintLabel"
        Me._linkedFilesHintLabel.AutoSize = True
        Me._linkedFilesHintLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._linkedFilesHintLabel.Text = "Files a project links to from outside its own folder:"
        Me._linkedFilesFlowPanel.Controls.Add(Me._linkedFilesHintLabel)
        '
        'convertLinkedFilesToLinkedRadioButton
        '
        Me._convertLinkedFilesToLinkedRadioButton.Name = "convertLinkedFilesToLinkedRadioButton"
        Me._convertLinkedFilesToLinkedRadioButton.AutoSize = True
        Me._convertLinkedFilesToLinkedRadioButton.Text = "Leave them linked"
        Me._convertLinkedFilesToLinkedRadioButton.UseVisualStyleBackColor = True
        Me._linkedFilesFlowPanel.Controls.Add(Me._convertLinkedFilesToLinkedRadioButton)
        '
        'convertLinkedFilesToNonLinkedRadioButton
        '
        Me._convertLinkedFilesToNonLinkedRadioButton.Name = "convertLinkedFilesToNonLinkedRadioButton"
        Me._convertLinkedFilesToNonLinkedRadioButton.AutoSize = True
        Me._convertLinkedFilesToNonLinkedRadioButton.Text = "Convert them into this folder and make them part of the project:"
        Me._convertLinkedFilesToNonLinkedRadioButton.UseVisualStyleBackColor = True
        Me._linkedFilesFlowPanel.Controls.Add(Me._convertLinkedFilesToNonLinkedRadioButton)
        '
        'linkedFileFolderTemplateTextBox
        '
        Me._linkedFileFolderTemplateTextBox.Name = "linkedFileFolderTemplateTextBox"
        Me._linkedFileFolderTemplateTextBox.Width = 470
        Me._linkedFilesFlowPanel.Controls.Add(Me._linkedFileFolderTemplateTextBox)
        '
        'linkedFilesNoteLabel
        '
        Me._linkedFilesNoteLabel.Name = "linkedFilesNoteLabel"
        Me._linkedFilesNoteLabel.AutoSize = True
        Me._linkedFilesNoteLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._linkedFilesNoteLabel.Text = "When the folder is empty, a folder named CS beside the linked files' folder is used."
        Me._linkedFilesFlowPanel.Controls.Add(Me._linkedFilesNoteLabel)
        '
        'stringSubstitutionFlowPanel
        '
        Me._stringSubstitutionFlowPanel.Name = "stringSubstitutionFlowPanel"
        Me._stringSubstitutionFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._stringSubstitutionFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._stringSubstitutionFlowPanel.AutoScroll = True
        Me._stringSubstitutionFlowPanel.WrapContents = False
        Me._stringSubstitutionFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._stringSubstitutionFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._stringSubstitutionFlowPanel)
        '
        'stringReplacementsGroupBox
        '
        Me._stringReplacementsGroupBox.Name = "stringReplacementsGroupBox"
        Me._stringReplacementsGroupBox.Size = New System.Drawing.Size(500, 340)
        Me._stringReplacementsGroupBox.Text = "String substitutions"
        Me._stringSubstitutionFlowPanel.Controls.Add(Me._stringReplacementsGroupBox)
        '
        'stringReplacementsFlowPanel
        '
        Me._stringReplacementsFlowPanel.Name = "stringReplacementsFlowPanel"
        Me._stringReplacementsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._stringReplacementsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._stringReplacementsFlowPanel.WrapContents = False
        Me._stringReplacementsGroupBox.Controls.Add(Me._stringReplacementsFlowPanel)
        '
        'stringSubstitutionLabel
        '
        Me._stringSubstitutionLabel.Name = "stringSubstitutionLabel"
        Me._stringSubstitutionLabel.AutoSize = True
        Me._stringSubstitutionLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._stringSubstitutionLabel.Text = "Text that is replaced in the code before or after it is converted:"
        Me._stringReplacementsFlowPanel.Controls.Add(Me._stringSubstitutionLabel)
        '
        'stringSubstitutionsListView
        '
        Me._stringSubstitutionsListView.Name = "stringSubstitutionsListView"
        Me._stringSubstitutionsListView.CheckBoxes = True
        Me._stringSubstitutionsListView.FullRowSelect = True
        Me._stringSubstitutionsListView.HideSelection = False
        Me._stringSubstitutionsListView.MultiSelect = False
        Me._stringSubstitutionsListView.View = System.Windows.Forms.View.Details
        Me._stringSubstitutionsListView.Size = New System.Drawing.Size(480, 220)
        Me._stringSubstitutionsListView.ContextMenuStrip = Me._stringSubstitutionContextMenuStrip
        Me._stringSubstitutionsListView.UseCompatibleStateImageBehavior = False
        Me._stringReplacementsFlowPanel.Controls.Add(Me._stringSubstitutionsListView)
        '
        'substitutionButtonsFlowPanel
        '
        Me._substitutionButtonsFlowPanel.Name = "substitutionButtonsFlowPanel"
        Me._substitutionButtonsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
        Me._substitutionButtonsFlowPanel.AutoSize = True
        Me._stringReplacementsFlowPanel.Controls.Add(Me._substitutionButtonsFlowPanel)
        '
        'addSubstitutionButton
        '
        Me._addSubstitutionButton.Name = "addSubstitutionButton"
        Me._addSubstitutionButton.Text = "Add..."
        Me._addSubstitutionButton.UseVisualStyleBackColor = True
        Me._substitutionButtonsFlowPanel.Controls.Add(Me._addSubstitutionButton)
        '
        'removeSubstitutionButton
        '
        Me._removeSubstitutionButton.Name = "removeSubstitutionButton"
        Me._removeSubstitutionButton.Text = "Remove"
        Me._removeSubstitutionButton.Enabled = False
        Me._removeSubstitutionButton.UseVisualStyleBackColor = True
        Me._substitutionButtonsFlowPanel.Controls.Add(Me._removeSubstitutionButton)
        '
        'editSubstitutionButton
        '
        Me._editSubstitutionButton.Name = "editSubstitutionButton"
        Me._editSubstitutionButton.Text = "Edit..."
        Me._editSubstitutionButton.Enabled = False
        Me._editSubstitutionButton.UseVisualStyleBackColor = True
        Me._substitutionButtonsFlowPanel.Controls.Add(Me._editSubstitutionButton)
        '
        'flowLayoutPanel7
        '
        Me._flowLayoutPanel7.Name = "flowLayoutPanel7"
        Me._flowLayoutPanel7.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._flowLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._flowLayoutPanel7.AutoScroll = True
        Me._flowLayoutPanel7.WrapContents = False
        Me._flowLayoutPanel7.Padding = New System.Windows.Forms.Padding(6)
        Me._flowLayoutPanel7.Visible = False
        Me._detailsPanel.Controls.Add(Me._flowLayoutPanel7)
        '
        'label8
        '
        Me._label8.Name = "label8"
        Me._label8.AutoSize = True
        Me._label8.Text = "Other options:"
        Me._flowLayoutPanel7.Controls.Add(Me._label8)
        '
        'chkHonorVBLineContinuations
        '
        Me._chkHonorVBLineContinuations.Name = "chkHonorVBLineContinuations"
        Me._chkHonorVBLineContinuations.AutoSize = True
        Me._chkHonorVBLineContinuations.Text = "Keep the line continuations of the VB code"
        Me._chkHonorVBLineContinuations.UseVisualStyleBackColor = True
        Me._flowLayoutPanel7.Controls.Add(Me._chkHonorVBLineContinuations)
        '
        'chkUseDynamic
        '
        Me._chkUseDynamic.Name = "chkUseDynamic"
        Me._chkUseDynamic.AutoSize = True
        Me._chkUseDynamic.Text = "Use the dynamic keyword for late-bound calls"
        Me._chkUseDynamic.UseVisualStyleBackColor = True
        Me._flowLayoutPanel7.Controls.Add(Me._chkUseDynamic)
        '
        'encodingGroupBox
        '
        Me._encodingGroupBox.Name = "encodingGroupBox"
        Me._encodingGroupBox.Size = New System.Drawing.Size(480, 150)
        Me._encodingGroupBox.Text = "Encoding of the C# files"
        Me._flowLayoutPanel7.Controls.Add(Me._encodingGroupBox)
        '
        'encodingFlowPanel2
        '
        Me._encodingFlowPanel2.Name = "encodingFlowPanel2"
        Me._encodingFlowPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._encodingFlowPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._encodingGroupBox.Controls.Add(Me._encodingFlowPanel2)
        '
        'encodingListBox
        '
        Me._encodingListBox.Name = "encodingListBox"
        Me._encodingListBox.Size = New System.Drawing.Size(200, 100)
        Me._encodingListBox.Items.AddRange(New Object() {"Default", "ASCII", "BigEndianUnicode", "Unicode", "UTF32", "UTF7", "UTF8"})
        Me._encodingFlowPanel2.Controls.Add(Me._encodingListBox)
        '
        'chkDetectBom
        '
        Me._chkDetectBom.Name = "chkDetectBom"
        Me._chkDetectBom.AutoSize = True
        Me._chkDetectBom.Text = "Detect the encoding of a VB file from its byte order mark"
        Me._chkDetectBom.UseVisualStyleBackColor = True
        Me._encodingFlowPanel2.Controls.Add(Me._chkDetectBom)
        '
        'compilerErrorCorrectionFlowPanel
        '
        Me._compilerErrorCorrectionFlowPanel.Name = "compilerErrorCorrectionFlowPanel"
        Me._compilerErrorCorrectionFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._compilerErrorCorrectionFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._compilerErrorCorrectionFlowPanel.AutoScroll = True
        Me._compilerErrorCorrectionFlowPanel.WrapContents = False
        Me._compilerErrorCorrectionFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._compilerErrorCorrectionFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._compilerErrorCorrectionFlowPanel)
        '
        'compilerErrorCorrectionLabel
        '
        Me._compilerErrorCorrectionLabel.Name = "compilerErrorCorrectionLabel"
        Me._compilerErrorCorrectionLabel.AutoSize = True
        Me._compilerErrorCorrectionLabel.MaximumSize = New System.Drawing.Size(470, 0)
        Me._compilerErrorCorrectionLabel.Text = "After a project is converted, its C# code can be compiled and the compiler errors corrected where possible."
        Me._compilerErrorCorrectionFlowPanel.Controls.Add(Me._compilerErrorCorrectionLabel)
        '
        'chkFixCompilerErrors
        '
        Me._chkFixCompilerErrors.Name = "chkFixCompilerErrors"
        Me._chkFixCompilerErrors.AutoSize = True
        Me._chkFixCompilerErrors.Text = "Compile the C# code and correct compiler errors"
        Me._chkFixCompilerErrors.UseVisualStyleBackColor = True
        Me._compilerErrorCorrectionFlowPanel.Controls.Add(Me._chkFixCompilerErrors)
        '
        'compilerPassesFlowPanel
        '
        Me._compilerPassesFlowPanel.Name = "compilerPassesFlowPanel"
        Me._compilerPassesFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
        Me._compilerPassesFlowPanel.AutoSize = True
        Me._compilerErrorCorrectionFlowPanel.Controls.Add(Me._compilerPassesFlowPanel)
        '
        'compilerPassesLabel
        '
        Me._compilerPassesLabel.Name = "compilerPassesLabel"
        Me._compilerPassesLabel.AutoSize = True
        Me._compilerPassesLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._compilerPassesLabel.Text = "Compile and correct passes:"
        Me._compilerPassesFlowPanel.Controls.Add(Me._compilerPassesLabel)
        '
        'compilerPassesUpDown
        '
        Me._compilerPassesUpDown.Name = "compilerPassesUpDown"
        Me._compilerPassesUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._compilerPassesUpDown.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._compilerPassesUpDown.Width = 50
        Me._compilerPassesFlowPanel.Controls.Add(Me._compilerPassesUpDown)
        '
        'chkUseOriginalConvertedLine
        '
        Me._chkUseOriginalConvertedLine.Name = "chkUseOriginalConvertedLine"
        Me._chkUseOriginalConvertedLine.AutoSize = True
        Me._chkUseOriginalConvertedLine.Text = "Keep the originally converted line when a correction fails"
        Me._chkUseOriginalConvertedLine.UseVisualStyleBackColor = True
        Me._compilerErrorCorrectionFlowPanel.Controls.Add(Me._chkUseOriginalConvertedLine)
        '
        'variableInitializationFlowPanel
        '
        Me._variableInitializationFlowPanel.Name = "variableInitializationFlowPanel"
        Me._variableInitializationFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._variableInitializationFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._variableInitializationFlowPanel.AutoScroll = True
        Me._variableInitializationFlowPanel.WrapContents = False
        Me._variableInitializationFlowPanel.Padding = New System.Windows.Forms.Padding(6)
        Me._variableInitializationFlowPanel.Visible = False
        Me._detailsPanel.Controls.Add(Me._variableInitializationFlowPanel)
        '
        'variableInitializationLabel
        '
        Me._variableInitializationLabel.Name = "variableInitializationLabel"
        Me._variableInitializationLabel.AutoSize = True
        Me._variableInitializationLabel.Text = "Initialize local variables:"
        Me._variableInitializationFlowPanel.Controls.Add(Me._variableInitializationLabel)
        '
        'alwaysInitializeRadioButton
        '
        Me._alwaysInitializeRadioButton.Name = "alwaysInitializeRadioButton"
        Me._alwaysInitializeRadioButton.AutoSize = True
        Me._alwaysInitializeRadioButton.Text = "Always"
        Me._alwaysInitializeRadioButton.UseVisualStyleBackColor = True
        Me._variableInitializationFlowPanel.Controls.Add(Me._alwaysInitializeRadioButton)
        '
        'initializeWhenNecessaryRadioButton
        '
        Me._initializeWhenNecessaryRadioButton.Name = "initializeWhenNecessaryRadioButton"
        Me._initializeWhenNecessaryRadioButton.AutoSize = True
        Me._initializeWhenNecessaryRadioButton.Text = "Only when necessary"
        Me._initializeWhenNecessaryRadioButton.UseVisualStyleBackColor = True
        Me._variableInitializationFlowPanel.Controls.Add(Me._initializeWhenNecessaryRadioButton)
        '
        'flpInitializeWhenNecessary
        '
        Me._flpInitializeWhenNecessary.Name = "flpInitializeWhenNecessary"
        Me._flpInitializeWhenNecessary.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me._flpInitializeWhenNecessary.AutoSize = True
        Me._flpInitializeWhenNecessary.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._variableInitializationFlowPanel.Controls.Add(Me._flpInitializeWhenNecessary)
        '
        'chkDetectDuringConversion
        '
        Me._chkDetectDuringConversion.Name = "chkDetectDuringConversion"
        Me._chkDetectDuringConversion.AutoSize = True
        Me._chkDetectDuringConversion.Text = "Detect uninitialized variables during the conversion"
        Me._chkDetectDuringConversion.UseVisualStyleBackColor = True
        Me._flpInitializeWhenNecessary.Controls.Add(Me._chkDetectDuringConversion)
        '
        'chkRespondToCs0165
        '
        Me._chkRespondToCs0165.Name = "chkRespondToCs0165"
        Me._chkRespondToCs0165.AutoSize = True
        Me._chkRespondToCs0165.Text = "Initialize the variables of compiler error CS0165 (use of an unassigned variable)"
        Me._chkRespondToCs0165.UseVisualStyleBackColor = True
        Me._flpInitializeWhenNecessary.Controls.Add(Me._chkRespondToCs0165)
        '
        'csharpVariableInitializationEditor
        '
        Me._csharpVariableInitializationEditor.Name = "csharpVariableInitializationEditor"
        Me._csharpVariableInitializationEditor.Size = New System.Drawing.Size(470, 150)
        Me._variableInitializationFlowPanel.Controls.Add(Me._csharpVariableInitializationEditor)
        Me._optionsTreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode6, TreeNode7, TreeNode11, TreeNode12, TreeNode13, TreeNode16})
        Me._activeColumnHeader.Text = "Active"
        Me._activeColumnHeader.Width = 50
        Me._typeColumnHeader.Text = "Type"
        Me._typeColumnHeader.Width = 100
        Me._vbCsColumnHeader.Text = "VB/C#"
        Me._vbCsColumnHeader.Width = 50
        Me._findColumnHeader.Text = "Find"
        Me._findColumnHeader.Width = 90
        Me._replaceColumnHeader.Text = "Replace"
        Me._replaceColumnHeader.Width = 90
        Me._optionsColumnHeader.Text = "Options"
        Me._optionsColumnHeader.Width = 90
        Me._stringSubstitutionsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._activeColumnHeader, Me._typeColumnHeader, Me._vbCsColumnHeader, Me._findColumnHeader, Me._replaceColumnHeader, Me._optionsColumnHeader})
        Me._addSubstitutionMenuItem.Name = "addSubstitutionMenuItem"
        Me._addSubstitutionMenuItem.Text = "Add..."
        Me._removeSubstitutionMenuItem.Name = "removeSubstitutionMenuItem"
        Me._removeSubstitutionMenuItem.Text = "Remove"
        Me._editSubstitutionMenuItem.Name = "editSubstitutionMenuItem"
        Me._editSubstitutionMenuItem.Text = "Edit..."
        Me._stringSubstitutionContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._addSubstitutionMenuItem, Me._removeSubstitutionMenuItem, Me._editSubstitutionMenuItem})
        Me._stringSubstitutionContextMenuStrip.Name = "stringSubstitutionContextMenuStrip"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._closeButton
        Me.ClientSize = New System.Drawing.Size(780, 520)
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conversion Options"
        Me.ResumeLayout(False)

    End Sub
End Class
