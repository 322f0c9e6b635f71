<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllLineFixes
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
        Me.components = New System.ComponentModel.Container()
        Me.lvErrors = New ReportListView.ReportListView()
        Me.chPassNbr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chError = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chErrorDesc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chVbLineNbr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chVbLineText = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCSharpLineNbr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTargetLineBefore = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTargetLineAfter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chNbrUsed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chNbrAvailable = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmLineFix = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lvFileName = New ReportListView.ReportListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvErrorNbr = New ReportListView.ReportListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvPassNbr = New ReportListView.ReportListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnLoadAll = New System.Windows.Forms.Button()
        Me.chkLimitLines = New System.Windows.Forms.CheckBox()
        Me.txtLines = New System.Windows.Forms.TextBox()
        Me.chkShowChanged = New System.Windows.Forms.CheckBox()
        Me.cmLineFix.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvErrors
        '
        Me.lvErrors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPassNbr, Me.chError, Me.chErrorDesc, Me.chFileName, Me.chVbLineNbr, Me.chVbLineText, Me.chCSharpLineNbr, Me.chTargetLineBefore, Me.chTargetLineAfter, Me.chNbrUsed, Me.chNbrAvailable})
        Me.lvErrors.ContextMenuStrip = Me.cmLineFix
        Me.lvErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvErrors.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrors.FullRowSelect = True
        Me.lvErrors.GridLines = True
        Me.lvErrors.HideSelection = False
        Me.lvErrors.Location = New System.Drawing.Point(0, 0)
        Me.lvErrors.MultiSelect = False
        Me.lvErrors.Name = "lvErrors"
        Me.lvErrors.OddColor = System.Drawing.Color.White
        Me.lvErrors.Size = New System.Drawing.Size(1316, 372)
        Me.lvErrors.TabIndex = 2
        Me.lvErrors.UseCompatibleStateImageBehavior = False
        Me.lvErrors.View = System.Windows.Forms.View.Details
        '
        'chPassNbr
        '
        Me.chPassNbr.Text = "Pass Nbr"
        '
        'chError
        '
        Me.chError.Text = "Error"
        '
        'chErrorDesc
        '
        Me.chErrorDesc.Text = "Error Description"
        Me.chErrorDesc.Width = 210
        '
        'chFileName
        '
        Me.chFileName.Text = "File Name"
        Me.chFileName.Width = 85
        '
        'chVbLineNbr
        '
        Me.chVbLineNbr.Text = "VB Line Nbr"
        Me.chVbLineNbr.Width = 95
        '
        'chVbLineText
        '
        Me.chVbLineText.Text = "VB Line Text"
        Me.chVbLineText.Width = 184
        '
        'chCSharpLineNbr
        '
        Me.chCSharpLineNbr.Text = "C# Line Nbr"
        Me.chCSharpLineNbr.Width = 76
        '
        'chTargetLineBefore
        '
        Me.chTargetLineBefore.Text = "C# Line Before"
        Me.chTargetLineBefore.Width = 187
        '
        'chTargetLineAfter
        '
        Me.chTargetLineAfter.Text = "C# Line After"
        Me.chTargetLineAfter.Width = 224
        '
        'chNbrUsed
        '
        Me.chNbrUsed.Text = "Nbr Used"
        '
        'chNbrAvailable
        '
        Me.chNbrAvailable.Text = "Nbr Available"
        '
        'cmLineFix
        '
        Me.cmLineFix.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem})
        Me.cmLineFix.Name = "cmLineFix"
        Me.cmLineFix.Size = New System.Drawing.Size(246, 26)
        '
        'ShowOnlyLinesCloseToThisOneToolStripMenuItem
        '
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Name = "ShowOnlyLinesCloseToThisOneToolStripMenuItem"
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Text = "Show only lines close to this one"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 577)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1316, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkShowChanged)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtLines)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkLimitLines)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnLoadAll)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvFileName)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvErrorNbr)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvPassNbr)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lvErrors)
        Me.SplitContainer1.Size = New System.Drawing.Size(1316, 577)
        Me.SplitContainer1.SplitterDistance = 201
        Me.SplitContainer1.TabIndex = 4
        '
        'lvFileName
        '
        Me.lvFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvFileName.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvFileName.ContextMenuStrip = Me.cmLineFix
        Me.lvFileName.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvFileName.FullRowSelect = True
        Me.lvFileName.GridLines = True
        Me.lvFileName.HideSelection = False
        Me.lvFileName.Location = New System.Drawing.Point(393, 8)
        Me.lvFileName.MultiSelect = False
        Me.lvFileName.Name = "lvFileName"
        Me.lvFileName.OddColor = System.Drawing.Color.White
        Me.lvFileName.Size = New System.Drawing.Size(711, 189)
        Me.lvFileName.TabIndex = 5
        Me.lvFileName.UseCompatibleStateImageBehavior = False
        Me.lvFileName.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "File Name"
        Me.ColumnHeader5.Width = 567
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Count"
        Me.ColumnHeader6.Width = 107
        '
        'lvErrorNbr
        '
        Me.lvErrorNbr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvErrorNbr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvErrorNbr.ContextMenuStrip = Me.cmLineFix
        Me.lvErrorNbr.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrorNbr.FullRowSelect = True
        Me.lvErrorNbr.GridLines = True
        Me.lvErrorNbr.HideSelection = False
        Me.lvErrorNbr.Location = New System.Drawing.Point(198, 8)
        Me.lvErrorNbr.MultiSelect = False
        Me.lvErrorNbr.Name = "lvErrorNbr"
        Me.lvErrorNbr.OddColor = System.Drawing.Color.White
        Me.lvErrorNbr.Size = New System.Drawing.Size(177, 190)
        Me.lvErrorNbr.TabIndex = 4
        Me.lvErrorNbr.UseCompatibleStateImageBehavior = False
        Me.lvErrorNbr.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Error Nbr"
        Me.ColumnHeader3.Width = 87
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Count"
        Me.ColumnHeader4.Width = 72
        '
        'lvPassNbr
        '
        Me.lvPassNbr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvPassNbr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvPassNbr.ContextMenuStrip = Me.cmLineFix
        Me.lvPassNbr.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvPassNbr.FullRowSelect = True
        Me.lvPassNbr.GridLines = True
        Me.lvPassNbr.HideSelection = False
        Me.lvPassNbr.Location = New System.Drawing.Point(8, 8)
        Me.lvPassNbr.MultiSelect = False
        Me.lvPassNbr.Name = "lvPassNbr"
        Me.lvPassNbr.OddColor = System.Drawing.Color.White
        Me.lvPassNbr.Size = New System.Drawing.Size(174, 190)
        Me.lvPassNbr.TabIndex = 3
        Me.lvPassNbr.UseCompatibleStateImageBehavior = False
        Me.lvPassNbr.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Pass Nbr"
        Me.ColumnHeader1.Width = 84
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Count"
        Me.ColumnHeader2.Width = 71
        '
        'btnLoadAll
        '
        Me.btnLoadAll.Location = New System.Drawing.Point(1130, 12)
        Me.btnLoadAll.Name = "btnLoadAll"
        Me.btnLoadAll.Size = New System.Drawing.Size(94, 23)
        Me.btnLoadAll.TabIndex = 6
        Me.btnLoadAll.Text = "Load All"
        Me.btnLoadAll.UseVisualStyleBackColor = True
        '
        'chkLimitLines
        '
        Me.chkLimitLines.AutoSize = True
        Me.chkLimitLines.Checked = True
        Me.chkLimitLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimitLines.Location = New System.Drawing.Point(1130, 57)
        Me.chkLimitLines.Name = "chkLimitLines"
        Me.chkLimitLines.Size = New System.Drawing.Size(86, 17)
        Me.chkLimitLines.TabIndex = 7
        Me.chkLimitLines.Text = "Limit lines to:"
        Me.chkLimitLines.UseVisualStyleBackColor = True
        '
        'txtLines
        '
        Me.txtLines.Location = New System.Drawing.Point(1215, 55)
        Me.txtLines.Name = "txtLines"
        Me.txtLines.Size = New System.Drawing.Size(56, 20)
        Me.txtLines.TabIndex = 8
        Me.txtLines.Text = "100"
        '
        'chkShowChanged
        '
        Me.chkShowChanged.AutoSize = True
        Me.chkShowChanged.Location = New System.Drawing.Point(1130, 87)
        Me.chkShowChanged.Name = "chkShowChanged"
        Me.chkShowChanged.Size = New System.Drawing.Size(151, 17)
        Me.chkShowChanged.TabIndex = 9
        Me.chkShowChanged.Text = "Show Changed Lines Only"
        Me.chkShowChanged.UseVisualStyleBackColor = True
        '
        'frmAllLineFixes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1316, 599)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmAllLineFixes"
        Me.Text = "All Line Fixes"
        Me.cmLineFix.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvErrors As ReportListView.ReportListView
    Friend WithEvents chPassNbr As System.Windows.Forms.ColumnHeader
    Friend WithEvents chError As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTargetLineBefore As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTargetLineAfter As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNbrUsed As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNbrAvailable As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVbLineNbr As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVbLineText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCSharpLineNbr As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmLineFix As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowOnlyLinesCloseToThisOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lvErrorNbr As ReportListView.ReportListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvPassNbr As ReportListView.ReportListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFileName As ReportListView.ReportListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnLoadAll As System.Windows.Forms.Button
    Friend WithEvents txtLines As System.Windows.Forms.TextBox
    Friend WithEvents chkLimitLines As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowChanged As System.Windows.Forms.CheckBox
End Class
