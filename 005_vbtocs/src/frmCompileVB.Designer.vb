<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompileVB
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompileVB))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCompile = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lvProjects = New ReportListView.ReportListView
        Me.chStatus = New System.Windows.Forms.ColumnHeader
        Me.chFileName = New System.Windows.Forms.ColumnHeader
        Me.chVersion = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenVBNetProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveSelectedProjectsFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblSuccessful = New System.Windows.Forms.Label
        Me.lblSelected = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.txtResults = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblUnsuccessful = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.ContextMenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(708, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'btnCompile
        '
        Me.btnCompile.Location = New System.Drawing.Point(3, 3)
        Me.btnCompile.Name = "btnCompile"
        Me.btnCompile.Size = New System.Drawing.Size(75, 23)
        Me.btnCompile.TabIndex = 96
        Me.btnCompile.Text = "Compile..."
        Me.btnCompile.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(124, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Projects Successful:"
        '
        'lvProjects
        '
        Me.lvProjects.AllowDrop = True
        Me.lvProjects.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chStatus, Me.chFileName, Me.chVersion})
        Me.lvProjects.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProjects.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvProjects.FullRowSelect = True
        Me.lvProjects.GridLines = True
        Me.lvProjects.HideSelection = False
        Me.lvProjects.Location = New System.Drawing.Point(0, 0)
        Me.lvProjects.Name = "lvProjects"
        Me.lvProjects.OddColor = System.Drawing.Color.White
        Me.lvProjects.Size = New System.Drawing.Size(404, 319)
        Me.lvProjects.TabIndex = 94
        Me.lvProjects.Tag = "projects"
        Me.lvProjects.UseCompatibleStateImageBehavior = False
        Me.lvProjects.View = System.Windows.Forms.View.Details
        '
        'chStatus
        '
        Me.chStatus.Text = "Project Status"
        Me.chStatus.Width = 129
        '
        'chFileName
        '
        Me.chFileName.Text = "Filename"
        Me.chFileName.Width = 202
        '
        'chVersion
        '
        Me.chVersion.Text = "VS Version"
        Me.chVersion.Width = 67
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenVBNetProjectToolStripMenuItem, Me.RemoveSelectedProjectsFromListToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(260, 48)
        '
        'OpenVBNetProjectToolStripMenuItem
        '
        Me.OpenVBNetProjectToolStripMenuItem.Name = "OpenVBNetProjectToolStripMenuItem"
        Me.OpenVBNetProjectToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.OpenVBNetProjectToolStripMenuItem.Text = "Open VB.Net Project"
        '
        'RemoveSelectedProjectsFromListToolStripMenuItem
        '
        Me.RemoveSelectedProjectsFromListToolStripMenuItem.Name = "RemoveSelectedProjectsFromListToolStripMenuItem"
        Me.RemoveSelectedProjectsFromListToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RemoveSelectedProjectsFromListToolStripMenuItem.Text = "Remove selected from list"
        Me.RemoveSelectedProjectsFromListToolStripMenuItem.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCompile)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 426)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(764, 36)
        Me.FlowLayoutPanel1.TabIndex = 95
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(84, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 97
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblSuccessful
        '
        Me.lblSuccessful.AutoSize = True
        Me.lblSuccessful.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSuccessful.Location = New System.Drawing.Point(245, 0)
        Me.lblSuccessful.Name = "lblSuccessful"
        Me.lblSuccessful.Size = New System.Drawing.Size(13, 13)
        Me.lblSuccessful.TabIndex = 96
        Me.lblSuccessful.Text = "0"
        Me.lblSuccessful.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSelected.Location = New System.Drawing.Point(105, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(13, 13)
        Me.lblSelected.TabIndex = 98
        Me.lblSelected.Text = "0"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Projects Selected:"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(7, 46)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvProjects)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(740, 319)
        Me.SplitContainer1.SplitterDistance = 404
        Me.SplitContainer1.TabIndex = 99
        '
        'txtResults
        '
        Me.txtResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtResults.Location = New System.Drawing.Point(0, 0)
        Me.txtResults.Multiline = True
        Me.txtResults.Name = "txtResults"
        Me.txtResults.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResults.Size = New System.Drawing.Size(332, 319)
        Me.txtResults.TabIndex = 95
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 369)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(740, 23)
        Me.ProgressBar1.TabIndex = 100
        '
        'lblUnsuccessful
        '
        Me.lblUnsuccessful.AutoSize = True
        Me.lblUnsuccessful.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnsuccessful.Location = New System.Drawing.Point(397, 0)
        Me.lblUnsuccessful.Name = "lblUnsuccessful"
        Me.lblUnsuccessful.Size = New System.Drawing.Size(13, 13)
        Me.lblUnsuccessful.TabIndex = 102
        Me.lblUnsuccessful.Text = "0"
        Me.lblUnsuccessful.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(264, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Projects Unsuccessful:"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblSelected)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblSuccessful)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblUnsuccessful)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(7, 398)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(679, 24)
        Me.FlowLayoutPanel2.TabIndex = 103
        '
        'frmCompileVB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 462)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompileVB"
        Me.Text = "Re-Compile All Visual Studio Versions"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCompile As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvProjects As ReportListView.ReportListView
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblSuccessful As System.Windows.Forms.Label
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtResults As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblUnsuccessful As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenVBNetProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedProjectsFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
