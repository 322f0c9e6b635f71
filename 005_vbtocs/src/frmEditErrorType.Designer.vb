<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditErrorType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditErrorType))
        Me.OkButton = New System.Windows.Forms.Button
        Me.InstancesLink = New System.Windows.Forms.LinkLabel
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ErrorMessageTextBox = New System.Windows.Forms.TextBox
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ErrorCodeTextBox = New System.Windows.Forms.TextBox
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.SeverityLabel = New System.Windows.Forms.Label
        Me.SeverityComboBox = New System.Windows.Forms.ComboBox
        Me.WarningLevelTextBox = New System.Windows.Forms.TextBox
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.UrlLabel = New System.Windows.Forms.Label
        Me.UrlTextBox = New System.Windows.Forms.TextBox
        Me.UrlLink = New System.Windows.Forms.LinkLabel
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OkButton.ImageIndex = 33
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "btnOk"
        Me.OkButton.Size = New System.Drawing.Size(59, 24)
        Me.OkButton.TabIndex = 74
        Me.OkButton.Text = "OK"
        '
        'InstancesLink
        '
        Me.InstancesLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InstancesLink.AutoSize = True
        Me.InstancesLink.Location = New System.Drawing.Point(10, 220)
        Me.InstancesLink.Name = "llInstances"
        Me.InstancesLink.Size = New System.Drawing.Size(201, 13)
        Me.InstancesLink.TabIndex = 83
        Me.InstancesLink.TabStop = True
        Me.InstancesLink.Text = "These compiler messages have this type: {0}"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.btnCancel)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 245)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(665, 39)
        Me.ButtonPanel.TabIndex = 82
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageIndex = 32
        Me.btnCancel.Location = New System.Drawing.Point(68, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 24)
        Me.btnCancel.TabIndex = 75
        Me.btnCancel.Text = "&Cancel"
        '
        'ErrorMessageTextBox
        '
        Me.ErrorMessageTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErrorMessageTextBox.Location = New System.Drawing.Point(95, 123)
        Me.ErrorMessageTextBox.Multiline = True
        Me.ErrorMessageTextBox.Name = "txtErrorMessage"
        Me.ErrorMessageTextBox.Size = New System.Drawing.Size(525, 87)
        Me.ErrorMessageTextBox.TabIndex = 81
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(9, 122)
        Me.MessageLabel.Name = "Label3"
        Me.MessageLabel.Size = New System.Drawing.Size(78, 13)
        Me.MessageLabel.TabIndex = 80
        Me.MessageLabel.Text = "Error Message:"
        '
        'ErrorCodeTextBox
        '
        Me.ErrorCodeTextBox.Location = New System.Drawing.Point(95, 37)
        Me.ErrorCodeTextBox.Name = "txtErrorCode"
        Me.ErrorCodeTextBox.Size = New System.Drawing.Size(208, 20)
        Me.ErrorCodeTextBox.TabIndex = 79
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Location = New System.Drawing.Point(9, 38)
        Me.CodeLabel.Name = "Label2"
        Me.CodeLabel.Size = New System.Drawing.Size(60, 13)
        Me.CodeLabel.TabIndex = 78
        Me.CodeLabel.Text = "Error Code"
        '
        'SeverityLabel
        '
        Me.SeverityLabel.AutoSize = True
        Me.SeverityLabel.Location = New System.Drawing.Point(9, 10)
        Me.SeverityLabel.Name = "Label1"
        Me.SeverityLabel.Size = New System.Drawing.Size(48, 13)
        Me.SeverityLabel.TabIndex = 76
        Me.SeverityLabel.Text = "Severity"
        '
        'SeverityComboBox
        '
        Me.SeverityComboBox.FormattingEnabled = True
        Me.SeverityComboBox.Items.AddRange(New Object() {"Error", "Warning", "Info", "Verbose", "Hidden"})
        Me.SeverityComboBox.Location = New System.Drawing.Point(95, 7)
        Me.SeverityComboBox.Name = "cboSeverity"
        Me.SeverityComboBox.Size = New System.Drawing.Size(208, 21)
        Me.SeverityComboBox.TabIndex = 77
        '
        'WarningLevelTextBox
        '
        Me.WarningLevelTextBox.Location = New System.Drawing.Point(95, 64)
        Me.WarningLevelTextBox.Name = "txtWarningLevel"
        Me.WarningLevelTextBox.Size = New System.Drawing.Size(208, 20)
        Me.WarningLevelTextBox.TabIndex = 85
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Location = New System.Drawing.Point(9, 66)
        Me.WarningLabel.Name = "Label4"
        Me.WarningLabel.Size = New System.Drawing.Size(79, 13)
        Me.WarningLabel.TabIndex = 84
        Me.WarningLabel.Text = "Warning Level"
        '
        'UrlLabel
        '
        Me.UrlLabel.AutoSize = True
        Me.UrlLabel.Location = New System.Drawing.Point(9, 94)
        Me.UrlLabel.Name = "Label5"
        Me.UrlLabel.Size = New System.Drawing.Size(32, 13)
        Me.UrlLabel.TabIndex = 86
        Me.UrlLabel.Text = "Help:"
        '
        'UrlTextBox
        '
        Me.UrlTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlTextBox.Location = New System.Drawing.Point(95, 90)
        Me.UrlTextBox.Name = "txtUrl"
        Me.UrlTextBox.Size = New System.Drawing.Size(525, 20)
        Me.UrlTextBox.TabIndex = 87
        '
        'UrlLink
        '
        Me.UrlLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlLink.AutoSize = True
        Me.UrlLink.Location = New System.Drawing.Point(626, 94)
        Me.UrlLink.Name = "llUrl"
        Me.UrlLink.Size = New System.Drawing.Size(21, 13)
        Me.UrlLink.TabIndex = 88
        Me.UrlLink.TabStop = True
        Me.UrlLink.Text = "Go"
        '
        'frmEditErrorType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 284)
        Me.Controls.Add(Me.UrlLink)
        Me.Controls.Add(Me.UrlTextBox)
        Me.Controls.Add(Me.UrlLabel)
        Me.Controls.Add(Me.WarningLevelTextBox)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.InstancesLink)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.ErrorMessageTextBox)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ErrorCodeTextBox)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.SeverityLabel)
        Me.Controls.Add(Me.SeverityComboBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditErrorType"
        Me.Text = "Edit Error Message Type"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents InstancesLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ErrorMessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents SeverityLabel As System.Windows.Forms.Label
    Friend WithEvents SeverityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WarningLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents UrlLabel As System.Windows.Forms.Label
    Friend WithEvents UrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UrlLink As System.Windows.Forms.LinkLabel
End Class
