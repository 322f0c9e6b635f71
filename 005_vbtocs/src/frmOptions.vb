' Declares the fields of a Windows Forms dialog class that derives from Form. Most fields are
' Friend WithEvents references to controls: check boxes, radio buttons, combo boxes, up-down
' boxes, tab pages, layout panels, a tree view, a list view with its columns, a context menu and a
' colour dialog. Any Handles clause that names one of these fields is bound to whatever instance
' the field holds. Three plain fields carry load, close and starting-node state. The VB alias lets
' code reach Microsoft.VisualBasic members without clashing with Form members that share their
' names.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmOptions

  Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

  ''' <summary>
  ''' Each WithEvents field works as an event-wiring slot. Assigning a new control detaches the
  ''' Handles-bound handlers from the old instance and attaches them to the new one. Assigning
  ''' Nothing leaves those events unhandled. Because the fields are Friend, other code in the same
  ''' assembly can replace a control and change which object raises the events.
  ''' </summary>
  Friend WithEvents _optionsTabControl As System.Windows.Forms.TabControl
  Friend WithEvents _imageList As System.Windows.Forms.ImageList
  ''' <summary>
  ''' These check boxes expose Checked as a Boolean and CheckState as a three-state value.
  ''' Indeterminate is reachable only when ThreeState is True, so code that reads Checked alone
  ''' treats Indeterminate as checked.
  ''' </summary>
  Friend WithEvents _isNothingCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _chrCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _lenCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _upperCaseCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _lowerCaseCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _leftCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _rightCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _rightTrimCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _leftTrimCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _trimCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _midCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _replaceCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _splitCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _joinCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _msgBoxCheckBox As System.Windows.Forms.CheckBox
  ''' <summary>
  ''' A LinkLabel reports clicks through LinkClicked rather than Click. Handlers bound to these two
  ''' fields must use the LinkLabelLinkClickedEventHandler signature.
  ''' </summary>
  Friend WithEvents _selectAllVbNamespaceLink As System.Windows.Forms.LinkLabel
  Friend WithEvents _selectNoneVbNamespaceLink As System.Windows.Forms.LinkLabel
  Friend WithEvents _generalTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _vbNamespaceTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _closeButton As System.Windows.Forms.Button
  Friend WithEvents _upperBoundCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _lowerBoundCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _iifCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _withTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _withHintLabel As System.Windows.Forms.Label
  Friend WithEvents _withCodeLabel As System.Windows.Forms.Label
  Friend WithEvents _secondPictureBox As System.Windows.Forms.PictureBox
  Friend WithEvents _firstPictureBox As System.Windows.Forms.PictureBox
  Friend WithEvents _withUnknownCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _withMethodCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _withPropertyCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _withVariableCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _plusPlusCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _minusMinusCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _createTempForRefCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _deadCodeCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _changeByRefToByValCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _nonStaticInitializersCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _vbCrLfLabel As System.Windows.Forms.Label
  ''' <summary>
  ''' SelectedIndex is -1 while no item is chosen. Code reading SelectedItem must handle Nothing
  ''' before the list is filled or after it is cleared.
  ''' </summary>
  Friend WithEvents _vbCrLfComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents _missingXmlCommentCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _generalFlowPanel As FlowLayoutPanel
  ''' <summary>
  ''' ShowDialog returns a DialogResult. The Color property holds the user's pick only when the
  ''' result is OK, and keeps its earlier value on Cancel.
  ''' </summary>
  Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
  ''' <summary>
  ''' NumericUpDown.Value is a Decimal held between Minimum and Maximum. Typing out of range is
  ''' clamped, but setting Value in code outside that range throws ArgumentOutOfRangeException. For
  ''' example, 0 with Minimum 1 throws, so stored settings must be clamped before they are assigned.
  ''' </summary>
  Friend WithEvents _parallelProcessesUpDown As NumericUpDown
  Friend WithEvents _csharpIndentationTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _indentsUpDown As System.Windows.Forms.NumericUpDown
  Friend WithEvents _indentCountLabel As System.Windows.Forms.Label
  Friend WithEvents _indentBlockContentsCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _csharpIndentGroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents _showWhitespaceCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _csharpIndentationSplitContainer As System.Windows.Forms.SplitContainer
  Friend WithEvents _indentOpeningClosingBracesCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _indentCaseLabelsCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _indentCaseContentsCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _gotoLabelsGroupBox As System.Windows.Forms.GroupBox
  ''' <summary>
  ''' Radio buttons exclude each other only among siblings in the same parent container. Moving one
  ''' of these three into a different panel would let two of them be checked at once.
  ''' </summary>
  Friend WithEvents _labelsIndentNormallyRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _labelsOneIndentationLessRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _labelsDontIndentRadioButton As System.Windows.Forms.RadioButton
  ''' <summary>
  ''' TreeView selection is reported through AfterSelect with the chosen TreeNode. SelectedNode is
  ''' Nothing until a node is selected.
  ''' </summary>
  Friend WithEvents _optionsTreeView As System.Windows.Forms.TreeView
  Friend WithEvents _detailsPanel As System.Windows.Forms.Panel
  Friend WithEvents _bottomFlowPanel As System.Windows.Forms.FlowLayoutPanel
  Friend WithEvents _optionsSplitContainer As System.Windows.Forms.SplitContainer
  Friend WithEvents _lineLabel As System.Windows.Forms.Label
  Friend WithEvents _firstTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _csharpBracesSplitContainer As System.Windows.Forms.SplitContainer
  ''' <summary>
  ''' The spaces and tabs pair, the braces pair, and the two linked-file buttons each rely on
  ''' sharing a parent container for their mutual exclusion, just as the goto-label trio does.
  ''' </summary>
  Friend WithEvents _spacesRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _tabsRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _useBracesWhenNecessaryRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _alwaysUseBracesRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents _indentTheFollowingGroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents _programFlowTabPage As System.Windows.Forms.TabPage
  Friend WithEvents _promptIfVisualStudioNotFoundCheckBox As CheckBox
  ''' <summary>
  ''' These combo boxes hold choices by index. Items added in a different order change what a given
  ''' SelectedIndex means, so readers and writers of the index must agree on the item order.
  ''' </summary>
  Friend WithEvents _fileErrorActionComboBox As ComboBox
  Friend WithEvents _fileErrorActionLabel As Label
  Friend WithEvents _afterConvertingComboBox As ComboBox
  Friend WithEvents _afterConvertingLabel As Label
  Friend WithEvents _afterCheckingComboBox As ComboBox
  Friend WithEvents _afterCheckingLabel As Label
  Friend WithEvents _promptForAlreadyConvertedCheckBox As CheckBox
  Friend WithEvents _withGroupBox As GroupBox
  Friend WithEvents _withNoteLabel As Label
  Friend WithEvents _optionLabel As Label
  Friend WithEvents _openingBraceNewLineControlBlocksCheckBox As CheckBox
  Friend WithEvents _openingBraceNewLineMethodsCheckBox As CheckBox
  Friend WithEvents _openingBraceNewLineTypesCheckBox As CheckBox
  Friend WithEvents _openingBraceFlowPanel As FlowLayoutPanel
  Friend WithEvents _newLineElseCheckBox As CheckBox
  Friend WithEvents _newLineCatchCheckBox As CheckBox
  Friend WithEvents _newLineFinallyCheckBox As CheckBox
  Friend WithEvents _newLinesFlowPanel As FlowLayoutPanel
  Friend WithEvents _newLinesGroupBox As GroupBox
  Friend WithEvents _bracesInControlBlocksGroupBox As GroupBox
  Friend WithEvents _indentCharLengthGroupBox As GroupBox
  Friend WithEvents _indentFlowPanel As FlowLayoutPanel
  Friend WithEvents _gotoLabelsFlowPanel As FlowLayoutPanel
  Friend WithEvents _indentationFlowPanel As FlowLayoutPanel
  Friend WithEvents _bracesNewLinesFlowPanel As FlowLayoutPanel
  Friend WithEvents _withStatementsFlowPanel As FlowLayoutPanel
  Friend WithEvents _targetFolderOptionsTableLayoutPanel As TableLayoutPanel
  Friend WithEvents _targetFolderOptionLabel As Label
  Friend WithEvents _targetFolderFilterLabel As Label
  Friend WithEvents _targetFolderExtensionLabel As Label
  Friend WithEvents _targetFolderLimitLabel As Label
  Friend WithEvents _targetFolderDepthLabel As Label
  Friend WithEvents _targetFolderPrefixLabel As Label
  Friend WithEvents _targetFolderDetailsFlowPanel As FlowLayoutPanel
  Friend WithEvents _targetFolderSuffixLabel As Label
  Friend WithEvents _targetFolderNoteLabel As Label
  Friend WithEvents _targetFolderHintLabel As Label
  Friend WithEvents _showProjectConversionOptionsScreenCheckBox As CheckBox
  Friend WithEvents _linkedFilesTabPage As TabPage
  Friend WithEvents _linkedFilesFlowPanel As FlowLayoutPanel
  Friend WithEvents _linkedFilesGroupBox As GroupBox
  Friend WithEvents _linkedFilesTemplateFlowPanel As FlowLayoutPanel
  Friend WithEvents _linkedFilesHintLabel As Label
  Friend WithEvents _convertLinkedFilesToNonLinkedRadioButton As RadioButton
  Friend WithEvents _convertLinkedFilesToLinkedRadioButton As RadioButton
  Friend WithEvents _linkedFileFolderTemplateTextBox As TextBox
  Friend WithEvents _linkedFileFolderLabel As Label
  Friend WithEvents _linkedFilesTableLayoutPanel As TableLayoutPanel
  Friend WithEvents _linkedFilesNoteLabel As Label
  Friend WithEvents _linkedFilesExampleLabel As Label
  Friend WithEvents _linkedFilesPatternLabel As Label
  Friend WithEvents _linkedFilesSuffixLabel As Label
  Friend WithEvents _linkedFilesDetailLabel As Label
  Friend WithEvents _linkedFilesOptionsTableLayoutPanel As TableLayoutPanel
  Friend WithEvents _linkedFilesOptionLabel As Label
  Friend WithEvents _linkedFilesCountLabel As Label
  Friend WithEvents _linkedFilesStatusLabel As Label
  Friend WithEvents _linkedFilesWarningLabel As Label
  Friend WithEvents _linkedFilesDetailsGroupBox As GroupBox
  Friend WithEvents _stringSubstitutionTabPage As TabPage
  Friend WithEvents _stringSubstitutionFlowPanel As FlowLayoutPanel
  Friend WithEvents _stringReplacementsGroupBox As GroupBox
  Friend WithEvents _stringReplacementsFlowPanel As FlowLayoutPanel
  ''' <summary>
  ''' The column headers show only when View is Details. The order of _activeColumnHeader through
  ''' _optionsColumnHeader in Columns fixes which SubItems index each value sits at: index 0 is the
  ''' item text, and index 1 is the second column.
  ''' </summary>
  Friend WithEvents _stringSubstitutionsListView As ListView
  Friend WithEvents _activeColumnHeader As ColumnHeader
  Friend WithEvents _typeColumnHeader As ColumnHeader
  Friend WithEvents _findColumnHeader As ColumnHeader
  Friend WithEvents _replaceColumnHeader As ColumnHeader
  Friend WithEvents _vbCsColumnHeader As ColumnHeader
  Friend WithEvents _optionsColumnHeader As ColumnHeader
  Friend WithEvents _stringSubstitutionLabel As System.Windows.Forms.Label
  Friend WithEvents _substitutionButtonsFlowPanel As System.Windows.Forms.FlowLayoutPanel
  ''' <summary>
  ''' The three buttons and the three menu items of the context menu are parallel pairs. Each pair
  ''' raises its own Click event, so both must be handled to offer the same action from either
  ''' place.
  ''' </summary>
  Friend WithEvents _addSubstitutionButton As System.Windows.Forms.Button
  Friend WithEvents _removeSubstitutionButton As System.Windows.Forms.Button
  Friend WithEvents _editSubstitutionButton As System.Windows.Forms.Button
  ''' <summary>
  ''' A ContextMenuStrip appears on right-click only for controls whose ContextMenuStrip property
  ''' points to it.
  ''' </summary>
  Friend WithEvents _stringSubstitutionContextMenuStrip As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents _addSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _removeSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _editSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _variableInitializationTabPage As TabPage
  Friend WithEvents _variableInitializationGroupBox As GroupBox
  Friend WithEvents _variableInitializationFlowPanel As FlowLayoutPanel
  Friend WithEvents _variableInitializationOptionsFlowPanel As FlowLayoutPanel
  Friend WithEvents _variableInitializationLabel As Label
  Friend WithEvents _groupBox2 As GroupBox
  Friend WithEvents _flowLayoutPanel6 As FlowLayoutPanel
  Friend WithEvents _alwaysInitializeRadioButton As RadioButton
  Friend WithEvents _initializeWhenNecessaryRadioButton As RadioButton
  Friend WithEvents _flpInitializeWhenNecessary As FlowLayoutPanel
  Friend WithEvents _chkDetectDuringConversion As CheckBox
  Friend WithEvents _chkRespondToCs0165 As CheckBox
  Friend WithEvents _splcVariableInitialization As SplitContainer
  Friend WithEvents _csharpVariableInitializationGroupBox As GroupBox
  Friend WithEvents _csharpVariableInitializationEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
  Friend WithEvents _compilerErrorCorrectionTabPage As TabPage
  Friend WithEvents _compilerErrorCorrectionFlowPanel3 As FlowLayoutPanel
  Friend WithEvents _compilerPassesFlowPanel As FlowLayoutPanel
  Friend WithEvents _compilerErrorCorrectionFlowPanel As FlowLayoutPanel
  Friend WithEvents _compilerErrorCorrectionGroupBox As GroupBox
  Friend WithEvents _compilerErrorCorrectionFlowPanel2 As FlowLayoutPanel
  Friend WithEvents _compilerErrorCorrectionLabel As Label
  Friend WithEvents _chkFixCompilerErrors As CheckBox
  Friend WithEvents _compilerPassesLabel As Label
  ''' <summary>
  ''' This control follows the same Decimal range rule as _parallelProcessesUpDown. A whole pass
  ''' count needs an explicit conversion from Value.
  ''' </summary>
  Friend WithEvents _compilerPassesUpDown As NumericUpDown
  Friend WithEvents _compilerPassesNoteLabel As Label
  Friend WithEvents _encodingTabPage As TabPage
  Friend WithEvents _encodingFlowPanel As FlowLayoutPanel
  Friend WithEvents _encodingGroupBox As GroupBox
  Friend WithEvents _encodingFlowPanel2 As FlowLayoutPanel
  Friend WithEvents _encodingLabel As Label
  Friend WithEvents _encodingListFlowPanel As FlowLayoutPanel
  Friend WithEvents _encodingListLabel As Label
  ''' <summary>
  ''' Selection in the ListBox is read through SelectedIndex, SelectedItem, or SelectedItems when
  ''' multi-select is on. With no selection, SelectedIndex is -1.
  ''' </summary>
  Friend WithEvents _encodingListBox As ListBox
  Friend WithEvents _chkDetectBom As CheckBox
  Friend WithEvents _bomLabel As Label
  Friend WithEvents _chkHonorVBLineContinuations As CheckBox
  Friend WithEvents _honorVbLineContinuationsLabel As System.Windows.Forms.Label
  Friend WithEvents _flowLayoutPanel7 As FlowLayoutPanel
  Friend WithEvents _label8 As Label
  Friend WithEvents _chkUseDynamic As CheckBox
  Friend WithEvents _chkUseOriginalConvertedLine As CheckBox
  Friend WithEvents _chkInStr As CheckBox
#End Region
  ''' <summary>
  ''' Disposing an IContainer disposes every component added to it. Non-control components, such as
  ''' an image list or context menu, are released with the form only if they are registered here.
  ''' </summary>
  Private _components As System.ComponentModel.IContainer

#Region " Local declarations "

  ''' <summary>
  ''' Dim at class level makes the field Private, and it starts as False. It can be checked by
  ''' handlers that should ignore events raised while controls are first being filled.
  ''' </summary>
  Dim _isLoaded As Boolean
  ''' <summary>
  ''' Public field with no property logic, so any caller can assign it and no validation runs. It
  ''' stays Nothing until assigned, so code reading it must allow for Nothing.
  ''' </summary>
  Public InitialNode As String
  ''' <summary>
  ''' Private by Dim and False until set, in the same way as _isLoaded.
  ''' </summary>
  Dim _isClosing As Boolean

#End Region

End Class
