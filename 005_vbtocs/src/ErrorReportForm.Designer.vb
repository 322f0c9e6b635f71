<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorReportForm))
        Me.MainToolbar = New System.Windows.Forms.ToolStrip()
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.FilterButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ShowWarningsOnlyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowErrorsOnlyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainSplitter = New System.Windows.Forms.SplitContainer()
        Me.lvErrors = New ReportListView.ReportListView()
        Me.ErrorCodeColumn = New System.Windows.Forms.ColumnHeader()
        Me.TotalErrorsColumn = New System.Windows.Forms.ColumnHeader()
        Me.ProjectCountColumn = New System.Windows.Forms.ColumnHeader()
        Me.ErrorTextColumn = New System.Windows.Forms.ColumnHeader()
        Me.LineTextColumn = New System.Windows.Forms.ColumnHeader()
        Me.ErrorCodesMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateGroupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectList = New ReportListView.ReportListView()
        Me.ProjectIdColumn = New System.Windows.Forms.ColumnHeader()
        Me.ProjectNameColumn = New System.Windows.Forms.ColumnHeader()
        Me.DescriptionColumn = New System.Windows.Forms.ColumnHeader()
        Me.TimestampColumn = New System.Windows.Forms.ColumnHeader()
        Me.LocationColumn = New System.Windows.Forms.ColumnHeader()
        Me.LastColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainToolbar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.ErrorCodesMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolbar
        '
        Me.MainToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshButton, Me.FilterButton})
        Me.MainToolbar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolbar.Name = "ToolStrip1"
        Me.MainToolbar.Size = New System.Drawing.Size(1214, 25)
        Me.MainToolbar.TabIndex = 0
        Me.MainToolbar.Text = "ToolStrip1"
        '
        'RefreshButton
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshButton.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshButton.Name = "btnRefresh"
        Me.RefreshButton.Size = New System.Drawing.Size(50, 22)
        Me.RefreshButton.Text = "Refresh"
        '
        'FilterButton
        '
        Me.FilterButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FilterButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowWarningsOnlyItem, Me.ShowErrorsOnlyItem, Me.ShowAllItem})
        Me.FilterButton.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.FilterButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FilterButton.Name = "ToolStripDropDownButton1"
        Me.FilterButton.Size = New System.Drawing.Size(49, 22)
        Me.FilterButton.Text = "Filter"
        '
        'ShowWarningsOnlyItem
        '
        Me.ShowWarningsOnlyItem.CheckOnClick = True
        Me.ShowWarningsOnlyItem.Name = "ShowWarningsOnlyToolStripMenuItem"
        Me.ShowWarningsOnlyItem.Size = New System.Drawing.Size(184, 22)
        Me.ShowWarningsOnlyItem.Text = "Show warnings only"
        '
        'ShowErrorsOnlyItem
        '
        Me.ShowErrorsOnlyItem.CheckOnClick = True
        Me.ShowErrorsOnlyItem.Name = "ShowErrorsOnlyToolStripMenuItem"
        Me.ShowErrorsOnlyItem.Size = New System.Drawing.Size(184, 22)
        Me.ShowErrorsOnlyItem.Text = "Show errors only"
        '
        'ShowAllItem
        '
        Me.ShowAllItem.Checked = True
        Me.ShowAllItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowAllItem.Name = "ShowAllToolStripMenuItem"
        Me.ShowAllItem.Size = New System.Drawing.Size(184, 22)
        Me.ShowAllItem.Text = "Show all"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 519)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(1214, 22)
        Me.StatusBar.TabIndex = 1
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "lblStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Ready"
        '
        'MainSplitter
        '
        Me.MainSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitter.Location = New System.Drawing.Point(0, 25)
        Me.MainSplitter.Name = "SplitContainer1"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.lvErrors)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.ProjectList)
        Me.MainSplitter.Size = New System.Drawing.Size(1214, 494)
        Me.MainSplitter.SplitterDistance = 679
        Me.MainSplitter.TabIndex = 2
        '
        'lvErrors
        '
        Me.lvErrors.AllowDrop = True
        Me.lvErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvErrors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ErrorCodeColumn, Me.TotalErrorsColumn, Me.ProjectCountColumn, Me.ErrorTextColumn, Me.LineTextColumn})
        Me.lvErrors.ContextMenuStrip = Me.ErrorCodesMenu
        Me.lvErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvErrors.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrors.FullRowSelect = True
        Me.lvErrors.GridLines = True
        Me.lvErrors.HideSelection = False
        Me.lvErrors.Location = New System.Drawing.Point(0, 0)
        Me.lvErrors.Name = "lvErrors"
        Me.lvErrors.OddColor = System.Drawing.Color.White
        Me.lvErrors.Size = New System.Drawing.Size(679, 494)
        Me.lvErrors.TabIndex = 96
        Me.lvErrors.Tag = "NOSORT"
        Me.lvErrors.UseCompatibleStateImageBehavior = False
        Me.lvErrors.View = System.Windows.Forms.View.Details
        '
        'ErrorCodeColumn
        '
        Me.ErrorCodeColumn.Text = "Error Code"
        Me.ErrorCodeColumn.Width = 84
        '
        'TotalErrorsColumn
        '
        Me.TotalErrorsColumn.Text = "Total Count"
        Me.TotalErrorsColumn.Width = 80
        '
        'ProjectCountColumn
        '
        Me.ProjectCountColumn.Text = "Nbr Projects"
        Me.ProjectCountColumn.Width = 71
        '
        'ErrorTextColumn
        '
        Me.ErrorTextColumn.Text = "Description"
        Me.ErrorTextColumn.Width = 325
        '
        'LineTextColumn
        '
        Me.LineTextColumn.Text = "Line Text"
        Me.LineTextColumn.Width = 179
        '
        'ErrorCodesMenu
        '
        Me.ErrorCodesMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateGroupMenuItem})
        Me.ErrorCodesMenu.Name = "cmErrorCodes"
        Me.ErrorCodesMenu.Size = New System.Drawing.Size(145, 26)
        '
        'CreateGroupMenuItem
        '
        Me.CreateGroupMenuItem.Name = "CreateGroupToolStripMenuItem"
        Me.CreateGroupMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CreateGroupMenuItem.Text = "Create group"
        '
        'ProjectList
        '
        Me.ProjectList.AllowDrop = True
        Me.ProjectList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProjectList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProjectIdColumn, Me.ProjectNameColumn, Me.DescriptionColumn, Me.TimestampColumn, Me.LocationColumn, Me.LastColumn})
        Me.ProjectList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectList.EvenColor = System.Drawing.Color.GhostWhite
        Me.ProjectList.FullRowSelect = True
        Me.ProjectList.GridLines = True
        Me.ProjectList.HideSelection = False
        Me.ProjectList.Location = New System.Drawing.Point(0, 0)
        Me.ProjectList.Name = "lvProjects"
        Me.ProjectList.OddColor = System.Drawing.Color.White
        Me.ProjectList.Size = New System.Drawing.Size(531, 494)
        Me.ProjectList.TabIndex = 97
        Me.ProjectList.Tag = "NOSORT"
        Me.ProjectList.UseCompatibleStateImageBehavior = False
        Me.ProjectList.View = System.Windows.Forms.View.Details
        '
        'ProjectIdColumn
        '
        Me.ProjectIdColumn.Text = "Nbr Occurs"
        Me.ProjectIdColumn.Width = 84
        '
        'ProjectNameColumn
        '
        Me.ProjectNameColumn.Text = "Project Name"
        Me.ProjectNameColumn.Width = 232
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.Text = "Description"
        Me.DescriptionColumn.Width = 267
        '
        'TimestampColumn
        '
        Me.TimestampColumn.Text = "Customer"
        Me.TimestampColumn.Width = 150
        '
        'LocationColumn
        '
        Me.LocationColumn.Text = "Source Folder"
        Me.LocationColumn.Width = 138
        '
        'LastColumn
        '
        Me.LastColumn.Text = "Line Text"
        Me.LastColumn.Width = 100
        '
        'ErrorReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 541)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MainToolbar)
        Me.Name = "ErrorReportForm"
        Me.Text = "Conversion Errors Across Projects"
        Me.MainToolbar.ResumeLayout(False)
        Me.MainToolbar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        Me.MainSplitter.ResumeLayout(False)
        Me.ErrorCodesMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents lvErrors As ReportListView.ReportListView
    Friend WithEvents ErrorCodeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TotalErrorsColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProjectCountColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorTextColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LineTextColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectList As ReportListView.ReportListView
    Friend WithEvents ProjectNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DescriptionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TimestampColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LocationColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectIdColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LastColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorCodesMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateGroupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ShowWarningsOnlyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowErrorsOnlyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAllItem As System.Windows.Forms.ToolStripMenuItem
End Class
