<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompactDatabase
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
        Me.FileNameCaptionLabel = New System.Windows.Forms.Label
        Me.FileNameLabel = New System.Windows.Forms.Label
        Me.SizeBeforeLabel = New System.Windows.Forms.Label
        Me.SizeBeforeCaptionLabel = New System.Windows.Forms.Label
        Me.SizeAfterLabel = New System.Windows.Forms.Label
        Me.SizeAfterCaptionLabel = New System.Windows.Forms.Label
        Me.ReductionLabel = New System.Windows.Forms.Label
        Me.ReductionCaptionLabel = New System.Windows.Forms.Label
        Me.DeleteDetailsCheckBox = New System.Windows.Forms.CheckBox
        Me.CompressButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'FileNameCaptionLabel
        '
        Me.FileNameCaptionLabel.AutoSize = True
        Me.FileNameCaptionLabel.Location = New System.Drawing.Point(11, 10)
        Me.FileNameCaptionLabel.Name = "Label1"
        Me.FileNameCaptionLabel.Size = New System.Drawing.Size(72, 13)
        Me.FileNameCaptionLabel.TabIndex = 0
        Me.FileNameCaptionLabel.Text = "File to compact:"
        '
        'FileNameLabel
        '
        Me.FileNameLabel.AutoSize = True
        Me.FileNameLabel.ForeColor = System.Drawing.Color.Navy
        Me.FileNameLabel.Location = New System.Drawing.Point(137, 9)
        Me.FileNameLabel.Name = "lblFileName"
        Me.FileNameLabel.Size = New System.Drawing.Size(49, 13)
        Me.FileNameLabel.TabIndex = 1
        Me.FileNameLabel.Text = "<Name>"
        '
        'SizeBeforeLabel
        '
        Me.SizeBeforeLabel.AutoSize = True
        Me.SizeBeforeLabel.ForeColor = System.Drawing.Color.Navy
        Me.SizeBeforeLabel.Location = New System.Drawing.Point(137, 29)
        Me.SizeBeforeLabel.Name = "lblSizeBeforeCompression"
        Me.SizeBeforeLabel.Size = New System.Drawing.Size(13, 13)
        Me.SizeBeforeLabel.TabIndex = 3
        Me.SizeBeforeLabel.Text = "--"
        '
        'SizeBeforeCaptionLabel
        '
        Me.SizeBeforeCaptionLabel.AutoSize = True
        Me.SizeBeforeCaptionLabel.Location = New System.Drawing.Point(11, 29)
        Me.SizeBeforeCaptionLabel.Name = "Label3"
        Me.SizeBeforeCaptionLabel.Size = New System.Drawing.Size(121, 13)
        Me.SizeBeforeCaptionLabel.TabIndex = 2
        Me.SizeBeforeCaptionLabel.Text = "Size before compacting:"
        '
        'SizeAfterLabel
        '
        Me.SizeAfterLabel.AutoSize = True
        Me.SizeAfterLabel.ForeColor = System.Drawing.Color.Navy
        Me.SizeAfterLabel.Location = New System.Drawing.Point(137, 48)
        Me.SizeAfterLabel.Name = "lblSizeAfterCompression"
        Me.SizeAfterLabel.Size = New System.Drawing.Size(13, 13)
        Me.SizeAfterLabel.TabIndex = 5
        Me.SizeAfterLabel.Text = "--"
        '
        'SizeAfterCaptionLabel
        '
        Me.SizeAfterCaptionLabel.AutoSize = True
        Me.SizeAfterCaptionLabel.Location = New System.Drawing.Point(11, 48)
        Me.SizeAfterCaptionLabel.Name = "Label4"
        Me.SizeAfterCaptionLabel.Size = New System.Drawing.Size(112, 13)
        Me.SizeAfterCaptionLabel.TabIndex = 4
        Me.SizeAfterCaptionLabel.Text = "Size after compacting:"
        '
        'ReductionLabel
        '
        Me.ReductionLabel.AutoSize = True
        Me.ReductionLabel.ForeColor = System.Drawing.Color.Navy
        Me.ReductionLabel.Location = New System.Drawing.Point(137, 67)
        Me.ReductionLabel.Name = "lblReduction"
        Me.ReductionLabel.Size = New System.Drawing.Size(21, 13)
        Me.ReductionLabel.TabIndex = 7
        Me.ReductionLabel.Text = "--%"
        '
        'ReductionCaptionLabel
        '
        Me.ReductionCaptionLabel.AutoSize = True
        Me.ReductionCaptionLabel.Location = New System.Drawing.Point(11, 67)
        Me.ReductionCaptionLabel.Name = "Label5"
        Me.ReductionCaptionLabel.Size = New System.Drawing.Size(59, 13)
        Me.ReductionCaptionLabel.TabIndex = 6
        Me.ReductionCaptionLabel.Text = "Reduction:"
        '
        'DeleteDetailsCheckBox
        '
        Me.DeleteDetailsCheckBox.AutoSize = True
        Me.DeleteDetailsCheckBox.Location = New System.Drawing.Point(14, 90)
        Me.DeleteDetailsCheckBox.Name = "chkDeleteDetails"
        Me.DeleteDetailsCheckBox.Size = New System.Drawing.Size(288, 17)
        Me.DeleteDetailsCheckBox.TabIndex = 8
        Me.DeleteDetailsCheckBox.Text = "Delete content of details tables(compact database faster)"
        Me.DeleteDetailsCheckBox.UseVisualStyleBackColor = True
        '
        'CompressButton
        '
        Me.CompressButton.Location = New System.Drawing.Point(8, 140)
        Me.CompressButton.Name = "btnCompress"
        Me.CompressButton.Size = New System.Drawing.Size(75, 23)
        Me.CompressButton.TabIndex = 9
        Me.CompressButton.Text = "Compact"
        Me.CompressButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(89, 140)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.ForeColor = System.Drawing.Color.Maroon
        Me.StatusLabel.Location = New System.Drawing.Point(11, 116)
        Me.StatusLabel.Name = "lblStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(37, 13)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = "Status"
        '
        'frmCompactDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 175)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.CompressButton)
        Me.Controls.Add(Me.DeleteDetailsCheckBox)
        Me.Controls.Add(Me.ReductionLabel)
        Me.Controls.Add(Me.ReductionCaptionLabel)
        Me.Controls.Add(Me.SizeAfterLabel)
        Me.Controls.Add(Me.SizeAfterCaptionLabel)
        Me.Controls.Add(Me.SizeBeforeLabel)
        Me.Controls.Add(Me.SizeBeforeCaptionLabel)
        Me.Controls.Add(Me.FileNameLabel)
        Me.Controls.Add(Me.FileNameCaptionLabel)
        Me.Name = "frmCompactDatabase"
        Me.Text = "Compact Database File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents SizeBeforeLabel As System.Windows.Forms.Label
    Friend WithEvents SizeBeforeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SizeAfterLabel As System.Windows.Forms.Label
    Friend WithEvents SizeAfterCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ReductionLabel As System.Windows.Forms.Label
    Friend WithEvents ReductionCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteDetailsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CompressButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
