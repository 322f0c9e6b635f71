<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertProjectOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertProjectOptions))
        Me.ButtonsPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.StartButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.DontShowScreenCheckBox = New System.Windows.Forms.CheckBox
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.UseDefaultFolderRadio = New System.Windows.Forms.RadioButton
        Me.ChangeDefaultLink = New System.Windows.Forms.LinkLabel
        Me.DefaultFolderTextBox = New System.Windows.Forms.TextBox
        Me.OverrideFolderRadio = New System.Windows.Forms.RadioButton
        Me.OverrideFolderTextBox = New System.Windows.Forms.TextBox
        Me.VersionComboBox = New System.Windows.Forms.ComboBox
        Me.OptionsPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.DefaultFolderRadioPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.DefaultFolderTextPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.OverrideRadioPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.OverrideTextPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.MainPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.VersionPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.ButtonsPanel.SuspendLayout()
        Me.OptionsPanel.SuspendLayout()
        Me.DefaultFolderRadioPanel.SuspendLayout()
        Me.DefaultFolderTextPanel.SuspendLayout()
        Me.OverrideRadioPanel.SuspendLayout()
        Me.OverrideTextPanel.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.VersionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonsPanel
        '
        Me.ButtonsPanel.Controls.Add(Me.StartButton)
        Me.ButtonsPanel.Controls.Add(Me.CancelButton)
        Me.ButtonsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanel.Location = New System.Drawing.Point(0, 202)
        Me.ButtonsPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonsPanel.Name = "flpButtons"
        Me.ButtonsPanel.Size = New System.Drawing.Size(619, 45)
        Me.ButtonsPanel.TabIndex = 69
        '
        'StartButton
        '
        Me.StartButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StartButton.ImageIndex = 33
        Me.StartButton.Location = New System.Drawing.Point(4, 4)
        Me.StartButton.Margin = New System.Windows.Forms.Padding(4)
        Me.StartButton.Name = "btnStartConversion"
        Me.StartButton.Size = New System.Drawing.Size(139, 30)
        Me.StartButton.TabIndex = 62
        Me.StartButton.Text = "Start Conversion"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.ImageIndex = 32
        Me.CancelButton.Location = New System.Drawing.Point(151, 4)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(77, 30)
        Me.CancelButton.TabIndex = 63
        Me.CancelButton.Text = "Cancel"
        '
        'DontShowScreenCheckBox
        '
        Me.DontShowScreenCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DontShowScreenCheckBox.AutoSize = True
        Me.DontShowScreenCheckBox.Location = New System.Drawing.Point(7, 152)
        Me.DontShowScreenCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DontShowScreenCheckBox.Name = "chkDontShowScreen"
        Me.DontShowScreenCheckBox.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.DontShowScreenCheckBox.Size = New System.Drawing.Size(262, 28)
        Me.DontShowScreenCheckBox.TabIndex = 78
        Me.DontShowScreenCheckBox.Text = "Don't show me this screen again"
        Me.DontShowScreenCheckBox.UseVisualStyleBackColor = True
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(4, 0)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VersionLabel.Name = "Label9"
        Me.VersionLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.VersionLabel.Size = New System.Drawing.Size(108, 22)
        Me.VersionLabel.TabIndex = 88
        Me.VersionLabel.Text = "Target VB Version:"
        '
        'UseDefaultFolderRadio
        '
        Me.UseDefaultFolderRadio.AutoSize = True
        Me.UseDefaultFolderRadio.Checked = True
        Me.UseDefaultFolderRadio.Location = New System.Drawing.Point(3, 3)
        Me.UseDefaultFolderRadio.Name = "rbUseDefaultTargetFolder"
        Me.UseDefaultFolderRadio.Size = New System.Drawing.Size(182, 21)
        Me.UseDefaultFolderRadio.TabIndex = 0
        Me.UseDefaultFolderRadio.TabStop = True
        Me.UseDefaultFolderRadio.Text = "Use Default Target Folder:"
        Me.UseDefaultFolderRadio.UseVisualStyleBackColor = True
        '
        'ChangeDefaultLink
        '
        Me.ChangeDefaultLink.AutoSize = True
        Me.ChangeDefaultLink.Location = New System.Drawing.Point(191, 0)
        Me.ChangeDefaultLink.Name = "llChangeDefault"
        Me.ChangeDefaultLink.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ChangeDefaultLink.Size = New System.Drawing.Size(170, 22)
        Me.ChangeDefaultLink.TabIndex = 100
        Me.ChangeDefaultLink.TabStop = True
        Me.ChangeDefaultLink.Text = "Change Default Target Folder"
        '
        'DefaultFolderTextBox
        '
        Me.DefaultFolderTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DefaultFolderTextBox.Location = New System.Drawing.Point(20, 3)
        Me.DefaultFolderTextBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.DefaultFolderTextBox.Name = "txtDefaultTargetFolder"
        Me.DefaultFolderTextBox.ReadOnly = True
        Me.DefaultFolderTextBox.Size = New System.Drawing.Size(569, 22)
        Me.DefaultFolderTextBox.TabIndex = 98
        '
        'OverrideFolderRadio
        '
        Me.OverrideFolderRadio.AutoSize = True
        Me.OverrideFolderRadio.Location = New System.Drawing.Point(3, 3)
        Me.OverrideFolderRadio.Name = "rbOverrideTargetFolder"
        Me.OverrideFolderRadio.Size = New System.Drawing.Size(178, 21)
        Me.OverrideFolderRadio.TabIndex = 99
        Me.OverrideFolderRadio.Text = "Override Target Folder:"
        Me.OverrideFolderRadio.UseVisualStyleBackColor = True
        '
        'OverrideFolderTextBox
        '
        Me.OverrideFolderTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideFolderTextBox.Enabled = False
        Me.OverrideFolderTextBox.Location = New System.Drawing.Point(20, 3)
        Me.OverrideFolderTextBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.OverrideFolderTextBox.Name = "txtOverrideTargetFolder"
        Me.OverrideFolderTextBox.Size = New System.Drawing.Size(569, 22)
        Me.OverrideFolderTextBox.TabIndex = 101
        '
        'VersionComboBox
        '
        Me.VersionComboBox.FormattingEnabled = True
        Me.VersionComboBox.Items.AddRange(New Object() {"C# 1.0", "C# 2.0", "C# 3.0", "C# 4.0"})
        Me.VersionComboBox.Location = New System.Drawing.Point(3, 25)
        Me.VersionComboBox.Name = "cboVersion"
        Me.VersionComboBox.Size = New System.Drawing.Size(121, 24)
        Me.VersionComboBox.TabIndex = 96
        '
        'OptionsPanel
        '
        Me.OptionsPanel.Controls.Add(Me.DefaultFolderRadioPanel)
        Me.OptionsPanel.Controls.Add(Me.DefaultFolderTextPanel)
        Me.OptionsPanel.Controls.Add(Me.OverrideRadioPanel)
        Me.OptionsPanel.Controls.Add(Me.OverrideTextPanel)
        Me.OptionsPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.OptionsPanel.AutoSize = True
        Me.OptionsPanel.WrapContents = False
        Me.OptionsPanel.Location = New System.Drawing.Point(6, 3)
        Me.OptionsPanel.Name = "flpOptions"
        Me.OptionsPanel.Size = New System.Drawing.Size(599, 137)
        Me.OptionsPanel.TabIndex = 0
        '
        'DefaultFolderRadioPanel
        '
        Me.DefaultFolderRadioPanel.AutoSize = True
        Me.DefaultFolderRadioPanel.Controls.Add(Me.UseDefaultFolderRadio)
        Me.DefaultFolderRadioPanel.Controls.Add(Me.ChangeDefaultLink)
        Me.DefaultFolderRadioPanel.Location = New System.Drawing.Point(3, 3)
        Me.DefaultFolderRadioPanel.Name = "FlowLayoutPanel3"
        Me.DefaultFolderRadioPanel.Size = New System.Drawing.Size(364, 27)
        Me.DefaultFolderRadioPanel.TabIndex = 0
        '
        'DefaultFolderTextPanel
        '
        Me.DefaultFolderTextPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DefaultFolderTextPanel.AutoSize = True
        Me.DefaultFolderTextPanel.Controls.Add(Me.DefaultFolderTextBox)
        Me.DefaultFolderTextPanel.Location = New System.Drawing.Point(3, 36)
        Me.DefaultFolderTextPanel.Name = "flpDefaultTargetFolder"
        Me.DefaultFolderTextPanel.Size = New System.Drawing.Size(592, 28)
        Me.DefaultFolderTextPanel.TabIndex = 1
        '
        'OverrideRadioPanel
        '
        Me.OverrideRadioPanel.AutoSize = True
        Me.OverrideRadioPanel.Controls.Add(Me.OverrideFolderRadio)
        Me.OverrideRadioPanel.Location = New System.Drawing.Point(3, 70)
        Me.OverrideRadioPanel.Name = "FlowLayoutPanel5"
        Me.OverrideRadioPanel.Size = New System.Drawing.Size(184, 27)
        Me.OverrideRadioPanel.TabIndex = 2
        '
        'OverrideTextPanel
        '
        Me.OverrideTextPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideTextPanel.AutoSize = True
        Me.OverrideTextPanel.Controls.Add(Me.OverrideFolderTextBox)
        Me.OverrideTextPanel.Location = New System.Drawing.Point(3, 103)
        Me.OverrideTextPanel.Name = "flpOverrideTargetFolder"
        Me.OverrideTextPanel.Size = New System.Drawing.Size(592, 28)
        Me.OverrideTextPanel.TabIndex = 3
        '
        'MainPanel
        '
        Me.MainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainPanel.Controls.Add(Me.OptionsPanel)
        Me.MainPanel.Controls.Add(Me.Label1)
        Me.MainPanel.Controls.Add(Me.DontShowScreenCheckBox)
        Me.MainPanel.Controls.Add(Me.VersionPanel)
        Me.MainPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.MainPanel.Location = New System.Drawing.Point(0, 1)
        Me.MainPanel.Name = "flpMain"
        Me.MainPanel.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.MainPanel.Size = New System.Drawing.Size(612, 194)
        Me.MainPanel.TabIndex = 98
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 5)
        Me.Label1.TabIndex = 98
        '
        'VersionPanel
        '
        Me.VersionPanel.AutoSize = True
        Me.VersionPanel.Controls.Add(Me.VersionLabel)
        Me.VersionPanel.Controls.Add(Me.VersionComboBox)
        Me.VersionPanel.Location = New System.Drawing.Point(611, 3)
        Me.VersionPanel.Name = "FlowLayoutPanel8"
        Me.VersionPanel.Size = New System.Drawing.Size(127, 52)
        Me.VersionPanel.TabIndex = 0
        Me.VersionPanel.Visible = False
        '
        'frmConvertProjectOptions
        '
        Me.AcceptButton = Me.StartButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 247)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ButtonsPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmConvertProjectOptions"
        Me.Text = "Project Options"
        Me.ButtonsPanel.ResumeLayout(False)
        Me.OptionsPanel.ResumeLayout(False)
        Me.OptionsPanel.PerformLayout()
        Me.DefaultFolderRadioPanel.ResumeLayout(False)
        Me.DefaultFolderRadioPanel.PerformLayout()
        Me.DefaultFolderTextPanel.ResumeLayout(False)
        Me.DefaultFolderTextPanel.PerformLayout()
        Me.OverrideRadioPanel.ResumeLayout(False)
        Me.OverrideRadioPanel.PerformLayout()
        Me.OverrideTextPanel.ResumeLayout(False)
        Me.OverrideTextPanel.PerformLayout()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.VersionPanel.ResumeLayout(False)
        Me.VersionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents DontShowScreenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents VersionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UseDefaultFolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ChangeDefaultLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DefaultFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OverrideFolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OverrideFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DefaultFolderRadioPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DefaultFolderTextPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OverrideRadioPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OverrideTextPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MainPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents VersionPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
