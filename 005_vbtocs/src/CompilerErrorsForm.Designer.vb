<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompilerErrorsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompilerErrorsForm))
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.AddLabel = New System.Windows.Forms.ToolStripLabel
        Me.ErrorCountLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolbarSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ToolbarLabel = New System.Windows.Forms.ToolStripLabel
        Me.TextLengthBox = New System.Windows.Forms.ToolStripTextBox
        Me.MainSplitter = New System.Windows.Forms.SplitContainer
        Me.ErrorListView = New ReportListView.ReportListView
        Me.ErrorNumberColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorTextColumn = New System.Windows.Forms.ColumnHeader
        Me.CompilerErrorsColumn = New System.Windows.Forms.ColumnHeader
        Me.ProjectsColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorTextContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateProjectGroupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ErrorTextListView = New ReportListView.ReportListView
        Me.ProjectNameColumn = New System.Windows.Forms.ColumnHeader
        Me.FileNameColumn = New System.Windows.Forms.ColumnHeader
        Me.LineColumn = New System.Windows.Forms.ColumnHeader
        Me.ColumnNumberColumn = New System.Windows.Forms.ColumnHeader
        Me.MessageColumn = New System.Windows.Forms.ColumnHeader
        Me.DescriptionColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompileButton = New System.Windows.Forms.ToolStripButton
        Me.StatusBar.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.ErrorTextContextMenu.SuspendLayout()
        Me.ErrorContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "ToolStripStatusLabel1"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Ready"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 528)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(969, 22)
        Me.StatusBar.TabIndex = 2
        Me.StatusBar.Text = "StatusStrip1"
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddLabel, Me.ErrorCountLabel, Me.ToolbarSeparator, Me.ToolbarLabel, Me.TextLengthBox, Me.CompileButton})
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolStrip1"
        Me.ToolBar.Size = New System.Drawing.Size(969, 25)
        Me.ToolBar.TabIndex = 3
        Me.ToolBar.Text = "ToolStrip1"
        '
        'AddLabel
        '
        Me.AddLabel.Name = "ToolStripLabel2"
        Me.AddLabel.Size = New System.Drawing.Size(120, 22)
        Me.AddLabel.Text = "Error Collections:"
        '
        'ErrorCountLabel
        '
        Me.ErrorCountLabel.ForeColor = System.Drawing.Color.Navy
        Me.ErrorCountLabel.Name = "lblCompilerErrors"
        Me.ErrorCountLabel.Size = New System.Drawing.Size(13, 22)
        Me.ErrorCountLabel.Text = "?"
        '
        'ToolbarSeparator
        '
        Me.ToolbarSeparator.Name = "ToolStripSeparator1"
        Me.ToolbarSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ToolbarLabel
        '
        Me.ToolbarLabel.Name = "ToolStripLabel1"
        Me.ToolbarLabel.Size = New System.Drawing.Size(94, 22)
        Me.ToolbarLabel.Text = "Text Display Length:"
        '
        'TextLengthBox
        '
        Me.TextLengthBox.Name = "txtTextLength"
        Me.TextLengthBox.Size = New System.Drawing.Size(50, 25)
        Me.TextLengthBox.Text = "200"
        '
        'MainSplitter
        '
        Me.MainSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitter.Location = New System.Drawing.Point(0, 25)
        Me.MainSplitter.Name = "SplitContainer1"
        Me.MainSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.ErrorListView)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.ErrorTextListView)
        Me.MainSplitter.Size = New System.Drawing.Size(969, 503)
        Me.MainSplitter.SplitterDistance = 304
        Me.MainSplitter.TabIndex = 4
        '
        'ErrorListView
        '
        Me.ErrorListView.AllowDrop = True
        Me.ErrorListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ErrorNumberColumn, Me.ErrorTextColumn, Me.CompilerErrorsColumn, Me.ProjectsColumn})
        Me.ErrorListView.ContextMenuStrip = Me.ErrorTextContextMenu
        Me.ErrorListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorListView.EvenColor = System.Drawing.Color.GhostWhite
        Me.ErrorListView.FullRowSelect = True
        Me.ErrorListView.GridLines = True
        Me.ErrorListView.HideSelection = False
        Me.ErrorListView.Location = New System.Drawing.Point(0, 0)
        Me.ErrorListView.Name = "lvErrorText"
        Me.ErrorListView.OddColor = System.Drawing.Color.White
        Me.ErrorListView.Size = New System.Drawing.Size(969, 304)
        Me.ErrorListView.TabIndex = 96
        Me.ErrorListView.Tag = "1"
        Me.ErrorListView.UseCompatibleStateImageBehavior = False
        Me.ErrorListView.View = System.Windows.Forms.View.Details
        '
        'ErrorNumberColumn
        '
        Me.ErrorNumberColumn.Text = "Error Number"
        Me.ErrorNumberColumn.Width = 99
        '
        'ErrorTextColumn
        '
        Me.ErrorTextColumn.Text = "Error Text"
        Me.ErrorTextColumn.Width = 533
        '
        'CompilerErrorsColumn
        '
        Me.CompilerErrorsColumn.Text = "Compiler Errors"
        Me.CompilerErrorsColumn.Width = 116
        '
        'ProjectsColumn
        '
        Me.ProjectsColumn.Text = "Projects"
        Me.ProjectsColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ProjectsColumn.Width = 101
        '
        'ErrorTextContextMenu
        '
        Me.ErrorTextContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateProjectGroupMenuItem})
        Me.ErrorTextContextMenu.Name = "cmErrorText"
        Me.ErrorTextContextMenu.Size = New System.Drawing.Size(185, 26)
        '
        'CreateProjectGroupMenuItem
        '
        Me.CreateProjectGroupMenuItem.Name = "CreateProjectGroupToolStripMenuItem"
        Me.CreateProjectGroupMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CreateProjectGroupMenuItem.Text = "List Projects with Error"
        '
        'ErrorTextListView
        '
        Me.ErrorTextListView.AllowDrop = True
        Me.ErrorTextListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorTextListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProjectNameColumn, Me.FileNameColumn, Me.LineColumn, Me.ColumnNumberColumn, Me.MessageColumn, Me.DescriptionColumn})
        Me.ErrorTextListView.ContextMenuStrip = Me.ErrorContextMenu
        Me.ErrorTextListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorTextListView.EvenColor = System.Drawing.Color.GhostWhite
        Me.ErrorTextListView.FullRowSelect = True
        Me.ErrorTextListView.GridLines = True
        Me.ErrorTextListView.HideSelection = False
        Me.ErrorTextListView.Location = New System.Drawing.Point(0, 0)
        Me.ErrorTextListView.Name = "lvErrors"
        Me.ErrorTextListView.OddColor = System.Drawing.Color.White
        Me.ErrorTextListView.Size = New System.Drawing.Size(969, 195)
        Me.ErrorTextListView.TabIndex = 97
        Me.ErrorTextListView.Tag = "1"
        Me.ErrorTextListView.UseCompatibleStateImageBehavior = False
        Me.ErrorTextListView.View = System.Windows.Forms.View.Details
        '
        'ProjectNameColumn
        '
        Me.ProjectNameColumn.Text = "File Name"
        Me.ProjectNameColumn.Width = 115
        '
        'FileNameColumn
        '
        Me.FileNameColumn.Text = "Project Name"
        Me.FileNameColumn.Width = 144
        '
        'LineColumn
        '
        Me.LineColumn.Text = "Directory"
        Me.LineColumn.Width = 98
        '
        'ColumnNumberColumn
        '
        Me.ColumnNumberColumn.Text = "Assembly"
        Me.ColumnNumberColumn.Width = 112
        '
        'MessageColumn
        '
        Me.MessageColumn.Text = "Type"
        Me.MessageColumn.Width = 155
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.Text = "Error Text"
        Me.DescriptionColumn.Width = 325
        '
        'ErrorContextMenu
        '
        Me.ErrorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.OpenProjectMenuItem})
        Me.ErrorContextMenu.Name = "cmError"
        Me.ErrorContextMenu.Size = New System.Drawing.Size(153, 48)
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DetailsMenuItem.Text = "Details"
        '
        'OpenProjectMenuItem
        '
        Me.OpenProjectMenuItem.Name = "OpenProjectToolStripMenuItem"
        Me.OpenProjectMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenProjectMenuItem.Text = "Open Project..."
        '
        'CompileButton
        '
        Me.CompileButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CompileButton.Image = CType(resources.GetObject("btnCompileExecutables.Image"), System.Drawing.Image)
        Me.CompileButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CompileButton.Name = "btnCompileExecutables"
        Me.CompileButton.Size = New System.Drawing.Size(120, 22)
        Me.CompileButton.Text = "Compile Test"
        '
        'CompilerErrorsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 550)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Name = "frmErrorDashboard"
        Me.Text = "Error Dashboard"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        Me.MainSplitter.ResumeLayout(False)
        Me.ErrorTextContextMenu.ResumeLayout(False)
        Me.ErrorContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolbarLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextLengthBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents AddLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ErrorCountLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolbarSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents ErrorListView As ReportListView.ReportListView
    Friend WithEvents ErrorNumberColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorTextColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CompilerErrorsColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectsColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorTextListView As ReportListView.ReportListView
    Friend WithEvents ProjectNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnNumberColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents MessageColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DescriptionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorTextContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateProjectGroupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompileButton As System.Windows.Forms.ToolStripButton
End Class
