<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecentlyConvertedProjects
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
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProjectList = New ReportListView.ReportListView
        Me.NameColumn = New System.Windows.Forms.ColumnHeader
        Me.DateColumn = New System.Windows.Forms.ColumnHeader
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtraColumn = New System.Windows.Forms.ColumnHeader
        Me.StatusBar.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 283)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(502, 22)
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "ToolStripStatusLabel1"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Status.."
        '
        'ProjectList
        '
        Me.ProjectList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.ExtraColumn, Me.DateColumn})
        Me.ProjectList.ContextMenuStrip = Me.ListContextMenu
        Me.ProjectList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectList.EvenColor = System.Drawing.Color.GhostWhite
        Me.ProjectList.FullRowSelect = True
        Me.ProjectList.GridLines = True
        Me.ProjectList.HideSelection = False
        Me.ProjectList.Location = New System.Drawing.Point(0, 0)
        Me.ProjectList.Name = "lvProjects"
        Me.ProjectList.OddColor = System.Drawing.Color.White
        Me.ProjectList.Size = New System.Drawing.Size(502, 283)
        Me.ProjectList.TabIndex = 1
        Me.ProjectList.UseCompatibleStateImageBehavior = False
        Me.ProjectList.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = "Project Path"
        Me.NameColumn.Width = 260
        '
        'DateColumn
        '
        Me.DateColumn.Text = "Last Accessed Date"
        Me.DateColumn.Width = 118
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem})
        Me.ListContextMenu.Name = "ContextMenuStrip1"
        Me.ListContextMenu.Size = New System.Drawing.Size(104, 26)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.OpenMenuItem.Text = "Open.."
        '
        'ExtraColumn
        '
        Me.ExtraColumn.Text = "Last Converted Version"
        '
        'frmRecentlyConvertedProjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 305)
        Me.Controls.Add(Me.ProjectList)
        Me.Controls.Add(Me.StatusBar)
        Me.Name = "frmRecentlyConvertedProjects"
        Me.Text = "Recently converted projects.."
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProjectList As ReportListView.ReportListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtraColumn As System.Windows.Forms.ColumnHeader
End Class
