<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditNoteType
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
        Me.OkButton = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.CancelButton = New System.Windows.Forms.Button
        Me.LongDescriptionBox = New System.Windows.Forms.TextBox
        Me.LongDescriptionLabel = New System.Windows.Forms.Label
        Me.ShortDescriptionBox = New System.Windows.Forms.TextBox
        Me.ShortDescriptionLabel = New System.Windows.Forms.Label
        Me.SeverityCombo = New System.Windows.Forms.ComboBox
        Me.SeverityLabel = New System.Windows.Forms.Label
        Me.InstancesLink = New System.Windows.Forms.LinkLabel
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
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 210)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(512, 39)
        Me.ButtonPanel.TabIndex = 74
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.ImageIndex = 32
        Me.CancelButton.Location = New System.Drawing.Point(68, 3)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(59, 24)
        Me.CancelButton.TabIndex = 75
        Me.CancelButton.Text = "Cancel"
        '
        'LongDescriptionBox
        '
        Me.LongDescriptionBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LongDescriptionBox.Location = New System.Drawing.Point(115, 65)
        Me.LongDescriptionBox.Multiline = True
        Me.LongDescriptionBox.Name = "txtLongDescription"
        Me.LongDescriptionBox.Size = New System.Drawing.Size(382, 107)
        Me.LongDescriptionBox.TabIndex = 73
        '
        'LongDescriptionLabel
        '
        Me.LongDescriptionLabel.AutoSize = True
        Me.LongDescriptionLabel.Location = New System.Drawing.Point(14, 68)
        Me.LongDescriptionLabel.Name = "Label3"
        Me.LongDescriptionLabel.Size = New System.Drawing.Size(90, 13)
        Me.LongDescriptionLabel.TabIndex = 72
        Me.LongDescriptionLabel.Text = "Long Description"
        '
        'ShortDescriptionBox
        '
        Me.ShortDescriptionBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShortDescriptionBox.Location = New System.Drawing.Point(115, 37)
        Me.ShortDescriptionBox.Name = "txtShortDescription"
        Me.ShortDescriptionBox.Size = New System.Drawing.Size(382, 20)
        Me.ShortDescriptionBox.TabIndex = 71
        '
        'ShortDescriptionLabel
        '
        Me.ShortDescriptionLabel.AutoSize = True
        Me.ShortDescriptionLabel.Location = New System.Drawing.Point(14, 40)
        Me.ShortDescriptionLabel.Name = "Label2"
        Me.ShortDescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.ShortDescriptionLabel.TabIndex = 70
        Me.ShortDescriptionLabel.Text = "Short Description"
        '
        'SeverityCombo
        '
        Me.SeverityCombo.FormattingEnabled = True
        Me.SeverityCombo.Items.AddRange(New Object() {"Normal", "Moderate", "Severe", "Critical"})
        Me.SeverityCombo.Location = New System.Drawing.Point(115, 7)
        Me.SeverityCombo.Name = "cboSeverity"
        Me.SeverityCombo.Size = New System.Drawing.Size(135, 21)
        Me.SeverityCombo.TabIndex = 69
        '
        'SeverityLabel
        '
        Me.SeverityLabel.AutoSize = True
        Me.SeverityLabel.Location = New System.Drawing.Point(14, 10)
        Me.SeverityLabel.Name = "Label1"
        Me.SeverityLabel.Size = New System.Drawing.Size(48, 13)
        Me.SeverityLabel.TabIndex = 68
        Me.SeverityLabel.Text = "Severity"
        '
        'InstancesLink
        '
        Me.InstancesLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InstancesLink.AutoSize = True
        Me.InstancesLink.Location = New System.Drawing.Point(14, 183)
        Me.InstancesLink.Name = "llInstances"
        Me.InstancesLink.Size = New System.Drawing.Size(202, 13)
        Me.InstancesLink.TabIndex = 75
        Me.InstancesLink.TabStop = True
        Me.InstancesLink.Text = "{0} instances"
        '
        'frmEditNoteType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 249)
        Me.Controls.Add(Me.InstancesLink)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.LongDescriptionBox)
        Me.Controls.Add(Me.LongDescriptionLabel)
        Me.Controls.Add(Me.ShortDescriptionBox)
        Me.Controls.Add(Me.ShortDescriptionLabel)
        Me.Controls.Add(Me.SeverityCombo)
        Me.Controls.Add(Me.SeverityLabel)
        Me.Name = "frmEditNoteType"
        Me.Text = "Note Type"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents LongDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents LongDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ShortDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents ShortDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SeverityCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SeverityLabel As System.Windows.Forms.Label
    Friend WithEvents InstancesLink As System.Windows.Forms.LinkLabel
End Class
