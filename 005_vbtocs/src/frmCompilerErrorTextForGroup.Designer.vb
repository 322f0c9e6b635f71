<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompilerErrorTextForGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompilerErrorTextForGroup))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblCompilerErrors = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtTextLength = New System.Windows.Forms.ToolStripTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lvErrorText = New ReportListView.ReportListView()
        Me.chErrorNbr = New System.Windows.Forms.ColumnHeader()
        Me.chErrorText = New System.Windows.Forms.ColumnHeader()
        Me.chCompilerErrors = New System.Windows.Forms.ColumnHeader()
        Me.chProjects = New System.Windows.Forms.ColumnHeader()
        Me.cmErrorText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateProjectGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvErrors = New ReportListView.ReportListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.cmError = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCompileExecutables = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmErrorText.SuspendLayout()
        Me.cmError.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 528)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(969, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.lblCompilerErrors, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.txtTextLength, Me.btnCompileExecutables})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(969, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripLabel2.Text = "Total compiler errors:"
        '
        'lblCompilerErrors
        '
        Me.lblCompilerErrors.ForeColor = System.Drawing.Color.Navy
        Me.lblCompilerErrors.Name = "lblCompilerErrors"
        Me.lblCompilerErrors.Size = New System.Drawing.Size(13, 22)
        Me.lblCompilerErrors.Text = "0"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripLabel1.Text = "Error text length:"
        '
        'txtTextLength
        '
        Me.txtTextLength.Name = "txtTextLength"
        Me.txtTextLength.Size = New System.Drawing.Size(50, 25)
        Me.txtTextLength.Text = "100"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvErrorText)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lvErrors)
        Me.SplitContainer1.Size = New System.Drawing.Size(969, 503)
        Me.SplitContainer1.SplitterDistance = 304
        Me.SplitContainer1.TabIndex = 4
        '
        'lvErrorText
        '
        Me.lvErrorText.AllowDrop = True
        Me.lvErrorText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvErrorText.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chErrorNbr, Me.chErrorText, Me.chCompilerErrors, Me.chProjects})
        Me.lvErrorText.ContextMenuStrip = Me.cmErrorText
        Me.lvErrorText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvErrorText.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrorText.FullRowSelect = True
        Me.lvErrorText.GridLines = True
        Me.lvErrorText.HideSelection = False
        Me.lvErrorText.Location = New System.Drawing.Point(0, 0)
        Me.lvErrorText.Name = "lvErrorText"
        Me.lvErrorText.OddColor = System.Drawing.Color.White
        Me.lvErrorText.Size = New System.Drawing.Size(969, 304)
        Me.lvErrorText.TabIndex = 96
        Me.lvErrorText.Tag = "Tag=Id;Columns=ProjectStatus,ProjectNameWithoutDirectory,VB Lines,C# Lines,Probl" & _
            "ems,Notes,LinesInError,PctAccurate,Name"
        Me.lvErrorText.UseCompatibleStateImageBehavior = False
        Me.lvErrorText.View = System.Windows.Forms.View.Details
        '
        'chErrorNbr
        '
        Me.chErrorNbr.Text = "Error Number"
        Me.chErrorNbr.Width = 99
        '
        'chErrorText
        '
        Me.chErrorText.Text = "Error Text"
        Me.chErrorText.Width = 533
        '
        'chCompilerErrors
        '
        Me.chCompilerErrors.Text = "Compiler Errors"
        Me.chCompilerErrors.Width = 116
        '
        'chProjects
        '
        Me.chProjects.Text = "Unique Projects"
        Me.chProjects.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chProjects.Width = 101
        '
        'cmErrorText
        '
        Me.cmErrorText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateProjectGroupToolStripMenuItem})
        Me.cmErrorText.Name = "cmErrorText"
        Me.cmErrorText.Size = New System.Drawing.Size(185, 26)
        '
        'CreateProjectGroupToolStripMenuItem
        '
        Me.CreateProjectGroupToolStripMenuItem.Name = "CreateProjectGroupToolStripMenuItem"
        Me.CreateProjectGroupToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CreateProjectGroupToolStripMenuItem.Text = "Create Project Group"
        '
        'lvErrors
        '
        Me.lvErrors.AllowDrop = True
        Me.lvErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvErrors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader15, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader1})
        Me.lvErrors.ContextMenuStrip = Me.cmError
        Me.lvErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvErrors.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrors.FullRowSelect = True
        Me.lvErrors.GridLines = True
        Me.lvErrors.HideSelection = False
        Me.lvErrors.Location = New System.Drawing.Point(0, 0)
        Me.lvErrors.Name = "lvErrors"
        Me.lvErrors.OddColor = System.Drawing.Color.White
        Me.lvErrors.Size = New System.Drawing.Size(969, 195)
        Me.lvErrors.TabIndex = 97
        Me.lvErrors.Tag = "Tag=Id;Columns=ProjectStatus,ProjectNameWithoutDirectory,VB Lines,C# Lines,Probl" & _
            "ems,Notes,LinesInError,PctAccurate,Name"
        Me.lvErrors.UseCompatibleStateImageBehavior = False
        Me.lvErrors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "VS Version"
        Me.ColumnHeader11.Width = 115
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Project"
        Me.ColumnHeader15.Width = 144
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "VB Line"
        Me.ColumnHeader12.Width = 98
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "C# Before Line"
        Me.ColumnHeader13.Width = 112
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "C# After Line"
        Me.ColumnHeader14.Width = 155
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Error Text"
        Me.ColumnHeader1.Width = 325
        '
        'cmError
        '
        Me.cmError.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsToolStripMenuItem, Me.OpenProjectToolStripMenuItem})
        Me.cmError.Name = "cmError"
        Me.cmError.Size = New System.Drawing.Size(153, 48)
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DetailsToolStripMenuItem.Text = "Details..."
        '
        'OpenProjectToolStripMenuItem
        '
        Me.OpenProjectToolStripMenuItem.Name = "OpenProjectToolStripMenuItem"
        Me.OpenProjectToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenProjectToolStripMenuItem.Text = "Open Project..."
        '
        'btnCompileExecutables
        '
        Me.btnCompileExecutables.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnCompileExecutables.Image = CType(resources.GetObject("btnCompileExecutables.Image"), System.Drawing.Image)
        Me.btnCompileExecutables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCompileExecutables.Name = "btnCompileExecutables"
        Me.btnCompileExecutables.Size = New System.Drawing.Size(120, 22)
        Me.btnCompileExecutables.Text = "Compile Executables"
        '
        'frmCompilerErrorTextForGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 550)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmCompilerErrorTextForGroup"
        Me.Text = "Compiler Error Texts For Project List"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmErrorText.ResumeLayout(False)
        Me.cmError.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtTextLength As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblCompilerErrors As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lvErrorText As ReportListView.ReportListView
    Friend WithEvents chErrorNbr As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCompilerErrors As System.Windows.Forms.ColumnHeader
    Friend WithEvents chProjects As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvErrors As ReportListView.ReportListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmError As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmErrorText As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateProjectGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCompileExecutables As System.Windows.Forms.ToolStripButton
End Class
