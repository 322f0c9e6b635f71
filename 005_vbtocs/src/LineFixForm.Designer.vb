<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineFixForm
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
        Me.chPassNbr = New System.Windows.Forms.ColumnHeader()
        Me.chError = New System.Windows.Forms.ColumnHeader()
        Me.chErrorDesc = New System.Windows.Forms.ColumnHeader()
        Me.chFileName = New System.Windows.Forms.ColumnHeader()
        Me.chVbLineNbr = New System.Windows.Forms.ColumnHeader()
        Me.chVbLineText = New System.Windows.Forms.ColumnHeader()
        Me.chCSharpLineNbr = New System.Windows.Forms.ColumnHeader()
        Me.chTargetLineBefore = New System.Windows.Forms.ColumnHeader()
        Me.chTargetLineAfter = New System.Windows.Forms.ColumnHeader()
        Me.chNbrUsed = New System.Windows.Forms.ColumnHeader()
        Me.chNbrAvailable = New System.Windows.Forms.ColumnHeader()
        Me.cmLineFix = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLoadAllLineFixes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowOnlyCurrentFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmLineFix.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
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
        Me.lvErrors.Margin = New System.Windows.Forms.Padding(4)
        Me.lvErrors.MultiSelect = False
        Me.lvErrors.Name = "lvErrors"
        Me.lvErrors.OddColor = System.Drawing.Color.White
        Me.lvErrors.Size = New System.Drawing.Size(1611, 676)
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
        Me.chErrorDesc.Text = "Error Desc"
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
        Me.chCSharpLineNbr.Text = "CsLineNbr"
        Me.chCSharpLineNbr.Width = 76
        '
        'chTargetLineBefore
        '
        Me.chTargetLineBefore.Text = "Target Line - Before"
        Me.chTargetLineBefore.Width = 187
        '
        'chTargetLineAfter
        '
        Me.chTargetLineAfter.Text = "Target Line - After"
        Me.chTargetLineAfter.Width = 224
        '
        'chNbrUsed
        '
        Me.chNbrUsed.Text = "Line Fix Nbr Used"
        '
        'chNbrAvailable
        '
        Me.chNbrAvailable.Text = "Line Fix Nbr Available"
        '
        'cmLineFix
        '
        Me.cmLineFix.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadAllLineFixes, Me.ToolStripSeparator1, Me.ShowOnlyCurrentFileToolStripMenuItem, Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem, Me.ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem})
        Me.cmLineFix.Name = "cmLineFix"
        Me.cmLineFix.Size = New System.Drawing.Size(362, 128)
        '
        'mnuLoadAllLineFixes
        '
        Me.mnuLoadAllLineFixes.Name = "mnuLoadAllLineFixes"
        Me.mnuLoadAllLineFixes.Size = New System.Drawing.Size(361, 24)
        Me.mnuLoadAllLineFixes.Text = "Load all line fixes"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(358, 6)
        '
        'ShowOnlyCurrentFileToolStripMenuItem
        '
        Me.ShowOnlyCurrentFileToolStripMenuItem.Name = "ShowOnlyCurrentFileToolStripMenuItem"
        Me.ShowOnlyCurrentFileToolStripMenuItem.Size = New System.Drawing.Size(361, 24)
        Me.ShowOnlyCurrentFileToolStripMenuItem.Text = "Show only current file"
        '
        'ShowOnlyLinesCloseToThisOneToolStripMenuItem
        '
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Name = "ShowOnlyLinesCloseToThisOneToolStripMenuItem"
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Size = New System.Drawing.Size(361, 24)
        Me.ShowOnlyLinesCloseToThisOneToolStripMenuItem.Text = "Show only fixes which change target nbr"
        '
        'ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem
        '
        Me.ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem.Name = "ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem"
        Me.ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem.Size = New System.Drawing.Size(361, 24)
        Me.ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem.Text = "Show only fixes which changed target lines"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 651)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1611, 25)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusLabel1.Text = "Status"
        '
        'frmAnalyzeCompilerErrors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1611, 676)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lvErrors)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAnalyzeCompilerErrors"
        Me.Text = "CsErrorSummary"
        Me.cmLineFix.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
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
    Friend WithEvents ShowOnlyCurrentFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowOnlyLinesCloseToThisOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowOnlyFixesWhichChangedTargetLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadAllLineFixes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
