Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents flowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents alwaysInitializeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents initializeWhenNecessaryRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents flpInitializeWhenNecessary As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkDetectDuringConversion As System.Windows.Forms.CheckBox
    Friend WithEvents chkRespondToCs0165 As System.Windows.Forms.CheckBox
    Friend WithEvents splcVariableInitialization As System.Windows.Forms.SplitContainer
    Friend WithEvents gbCSharpCodeVariableInitialization As System.Windows.Forms.GroupBox
    Friend WithEvents csharpVariableInitializationEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents compilerErrorCorrectionTabPage As System.Windows.Forms.TabPage
    Friend WithEvents compilerErrorCorrectionFlowPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents compilerPassesFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents compilerErrorCorrectionFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents compilerErrorCorrectionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents compilerErrorCorrectionFlowPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents compilerErrorCorrectionLabel As System.Windows.Forms.Label
    Friend WithEvents chkFixCompilerErrors As System.Windows.Forms.CheckBox
    Friend WithEvents compilerPassesLabel As System.Windows.Forms.Label
    Friend WithEvents compilerPassesUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents compilerPassesNoteLabel As System.Windows.Forms.Label
    Friend WithEvents encodingTabPage As System.Windows.Forms.TabPage
    Friend WithEvents encodingFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents encodingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents encodingFlowPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents encodingLabel As System.Windows.Forms.Label
    Friend WithEvents encodingListFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents encodingListLabel As System.Windows.Forms.Label
    Friend WithEvents encodingListBox As System.Windows.Forms.ListBox
    Friend WithEvents chkDetectBom As System.Windows.Forms.CheckBox
    Friend WithEvents bomLabel As System.Windows.Forms.Label
    Friend WithEvents chkHonorVBLineContinuations As System.Windows.Forms.CheckBox
    Friend WithEvents honorVbLineContinuationsLabel As System.Windows.Forms.Label
    Friend WithEvents flowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents chkUseDynamic As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseOriginalConvertedLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkInStr As System.Windows.Forms.CheckBox
End Class
