Partial Class frmOptions
	Inherits System.Windows.Forms.Form

	Friend WithEvents targetFolderStatusLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderOptionsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents targetFolderOptionLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderFilterLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderExtensionLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderLimitLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderDepthLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderPrefixLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderDetailsFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents targetFolderSuffixLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderNoteLabel As System.Windows.Forms.Label
	Friend WithEvents targetFolderHintLabel As System.Windows.Forms.Label
	Friend WithEvents showProjectConversionOptionsScreenCheckBox As System.Windows.Forms.CheckBox

	Friend WithEvents linkedFilesTabPage As System.Windows.Forms.TabPage
	Friend WithEvents linkedFilesFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents linkedFilesGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents linkedFilesTemplateFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents linkedFilesHintLabel As System.Windows.Forms.Label
	Friend WithEvents convertLinkedFilesToNonLinkedRadioButton As System.Windows.Forms.RadioButton
	Friend WithEvents convertLinkedFilesToLinkedRadioButton As System.Windows.Forms.RadioButton
	Friend WithEvents linkedFileFolderTemplateTextBox As System.Windows.Forms.TextBox
	Friend WithEvents linkedFileFolderLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents linkedFilesNoteLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesExampleLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesPatternLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesSuffixLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesDetailLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesOptionsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents linkedFilesOptionLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesCountLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesStatusLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesWarningLabel As System.Windows.Forms.Label
	Friend WithEvents linkedFilesDetailsGroupBox As System.Windows.Forms.GroupBox

	Friend WithEvents stringSubstitutionTabPage As System.Windows.Forms.TabPage
	Friend WithEvents stringSubstitutionFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents stringReplacementsGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents stringReplacementsFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents stringSubstitutionsListView As System.Windows.Forms.ListView
	Friend WithEvents activeColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents typeColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents findColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents replaceColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents vbCsColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents optionsColumnHeader As System.Windows.Forms.ColumnHeader
	Friend WithEvents stringSubstitutionLabel As System.Windows.Forms.Label
	Friend WithEvents substitutionButtonsFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents addSubstitutionButton As System.Windows.Forms.Button
	Friend WithEvents removeSubstitutionButton As System.Windows.Forms.Button
	Friend WithEvents editSubstitutionButton As System.Windows.Forms.Button
	Friend WithEvents stringSubstitutionContextMenuStrip As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents addSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents removeSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents editSubstitutionMenuItem As System.Windows.Forms.ToolStripMenuItem

	Friend WithEvents variableInitializationTabPage As System.Windows.Forms.TabPage
	Friend WithEvents variableInitializationGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents variableInitializationFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents variableInitializationOptionsFlowPanel As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents variableInitializationLabel As System.Windows.Forms.Label
	Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
End Class
