<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractIntoNewProjectGroup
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSourceProjectGroup = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTargetProjectGroup = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNbrSourceProjects = New System.Windows.Forms.Label()
        Me.lblNbrTargetProjects = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnExtract = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblNbrSourceVbFiles = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNbrSourceVbLines = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtCriteria = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboApplyCriteriaTo = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Source project group:"
        '
        'lblSourceProjectGroup
        '
        Me.lblSourceProjectGroup.AutoSize = True
        Me.lblSourceProjectGroup.ForeColor = System.Drawing.Color.Navy
        Me.lblSourceProjectGroup.Location = New System.Drawing.Point(143, 13)
        Me.lblSourceProjectGroup.Name = "lblSourceProjectGroup"
        Me.lblSourceProjectGroup.Size = New System.Drawing.Size(33, 13)
        Me.lblSourceProjectGroup.TabIndex = 1
        Me.lblSourceProjectGroup.Text = "VBPG"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Target project group:"
        '
        'txtTargetProjectGroup
        '
        Me.txtTargetProjectGroup.Location = New System.Drawing.Point(146, 126)
        Me.txtTargetProjectGroup.Name = "txtTargetProjectGroup"
        Me.txtTargetProjectGroup.Size = New System.Drawing.Size(287, 20)
        Me.txtTargetProjectGroup.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nbr source projects:"
        '
        'lblNbrSourceProjects
        '
        Me.lblNbrSourceProjects.AutoSize = True
        Me.lblNbrSourceProjects.ForeColor = System.Drawing.Color.Navy
        Me.lblNbrSourceProjects.Location = New System.Drawing.Point(143, 36)
        Me.lblNbrSourceProjects.Name = "lblNbrSourceProjects"
        Me.lblNbrSourceProjects.Size = New System.Drawing.Size(13, 13)
        Me.lblNbrSourceProjects.TabIndex = 5
        Me.lblNbrSourceProjects.Text = "0"
        '
        'lblNbrTargetProjects
        '
        Me.lblNbrTargetProjects.AutoSize = True
        Me.lblNbrTargetProjects.ForeColor = System.Drawing.Color.Navy
        Me.lblNbrTargetProjects.Location = New System.Drawing.Point(143, 105)
        Me.lblNbrTargetProjects.Name = "lblNbrTargetProjects"
        Me.lblNbrTargetProjects.Size = New System.Drawing.Size(13, 13)
        Me.lblNbrTargetProjects.TabIndex = 7
        Me.lblNbrTargetProjects.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Nbr target projects:"
        '
        'btnExtract
        '
        Me.btnExtract.AutoSize = True
        Me.btnExtract.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExtract.Location = New System.Drawing.Point(3, 3)
        Me.btnExtract.Name = "btnExtract"
        Me.btnExtract.Size = New System.Drawing.Size(50, 23)
        Me.btnExtract.TabIndex = 8
        Me.btnExtract.Text = "Extract"
        Me.btnExtract.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.Location = New System.Drawing.Point(59, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(43, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 206)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(417, 23)
        Me.ProgressBar1.TabIndex = 10
        '
        'lblNbrSourceVbFiles
        '
        Me.lblNbrSourceVbFiles.AutoSize = True
        Me.lblNbrSourceVbFiles.ForeColor = System.Drawing.Color.Navy
        Me.lblNbrSourceVbFiles.Location = New System.Drawing.Point(143, 59)
        Me.lblNbrSourceVbFiles.Name = "lblNbrSourceVbFiles"
        Me.lblNbrSourceVbFiles.Size = New System.Drawing.Size(13, 13)
        Me.lblNbrSourceVbFiles.TabIndex = 12
        Me.lblNbrSourceVbFiles.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Nbr source vb files:"
        '
        'lblNbrSourceVbLines
        '
        Me.lblNbrSourceVbLines.AutoSize = True
        Me.lblNbrSourceVbLines.ForeColor = System.Drawing.Color.Navy
        Me.lblNbrSourceVbLines.Location = New System.Drawing.Point(143, 82)
        Me.lblNbrSourceVbLines.Name = "lblNbrSourceVbLines"
        Me.lblNbrSourceVbLines.Size = New System.Drawing.Size(13, 13)
        Me.lblNbrSourceVbLines.TabIndex = 14
        Me.lblNbrSourceVbLines.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Nbr source vb lines:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 293)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(444, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'flpButtons
        '
        Me.flpButtons.AutoSize = True
        Me.flpButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpButtons.Controls.Add(Me.btnExtract)
        Me.flpButtons.Controls.Add(Me.btnClose)
        Me.flpButtons.Location = New System.Drawing.Point(16, 247)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(105, 29)
        Me.flpButtons.TabIndex = 16
        '
        'txtCriteria
        '
        Me.txtCriteria.Location = New System.Drawing.Point(146, 153)
        Me.txtCriteria.Name = "txtCriteria"
        Me.txtCriteria.Size = New System.Drawing.Size(287, 20)
        Me.txtCriteria.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Criteria to extract projects:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Apply criteria to:"
        '
        'cboApplyCriteriaTo
        '
        Me.cboApplyCriteriaTo.FormattingEnabled = True
        Me.cboApplyCriteriaTo.Items.AddRange(New Object() {"Project name", "Source code"})
        Me.cboApplyCriteriaTo.Location = New System.Drawing.Point(146, 179)
        Me.cboApplyCriteriaTo.Name = "cboApplyCriteriaTo"
        Me.cboApplyCriteriaTo.Size = New System.Drawing.Size(287, 21)
        Me.cboApplyCriteriaTo.TabIndex = 20
        Me.cboApplyCriteriaTo.Text = "Project name"
        '
        'frmExtractIntoNewProjectGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 315)
        Me.Controls.Add(Me.cboApplyCriteriaTo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCriteria)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.flpButtons)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblNbrSourceVbLines)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblNbrSourceVbFiles)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblNbrTargetProjects)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblNbrSourceProjects)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTargetProjectGroup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSourceProjectGroup)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmExtractIntoNewProjectGroup"
        Me.Text = "Extract projects into new project group"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSourceProjectGroup As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTargetProjectGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNbrSourceProjects As System.Windows.Forms.Label
    Friend WithEvents lblNbrTargetProjects As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnExtract As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNbrSourceVbFiles As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNbrSourceVbLines As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtCriteria As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboApplyCriteriaTo As System.Windows.Forms.ComboBox
End Class
