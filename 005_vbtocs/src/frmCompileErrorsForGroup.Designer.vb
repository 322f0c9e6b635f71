<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompileErrorsForGroup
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ErrorCodesListView = New ReportListView.ReportListView
        Me.ErrorCodeColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorCountColumn = New System.Windows.Forms.ColumnHeader
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ErrorsListView = New ReportListView.ReportListView
        Me.ErrorIdColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorLineColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorProjectColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorMessageColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorSourceColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorTextColumn = New System.Windows.Forms.ColumnHeader
        Me.ProjectsListView = New ReportListView.ReportListView
        Me.ProjectNameColumn = New System.Windows.Forms.ColumnHeader
        Me.ProjectDetailColumn = New System.Windows.Forms.ColumnHeader
        Me.ErrorFileColumn = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 438)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1083, 22)
        Me.StatusStrip1.TabIndex = 0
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
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ErrorCodesListView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1083, 438)
        Me.SplitContainer1.SplitterDistance = 279
        Me.SplitContainer1.TabIndex = 1
        '
        'ErrorCodesListView
        '
        Me.ErrorCodesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ErrorCodeColumn, Me.ErrorCountColumn})
        Me.ErrorCodesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorCodesListView.EvenColor = System.Drawing.Color.LemonChiffon
        Me.ErrorCodesListView.FullRowSelect = True
        Me.ErrorCodesListView.GridLines = True
        Me.ErrorCodesListView.HideSelection = False
        Me.ErrorCodesListView.Location = New System.Drawing.Point(0, 0)
        Me.ErrorCodesListView.Name = "ErrorCodesListView"
        Me.ErrorCodesListView.OddColor = System.Drawing.Color.White
        Me.ErrorCodesListView.Size = New System.Drawing.Size(279, 438)
        Me.ErrorCodesListView.TabIndex = 0
        Me.ErrorCodesListView.UseCompatibleStateImageBehavior = False
        Me.ErrorCodesListView.View = System.Windows.Forms.View.Details
        '
        'ErrorCodeColumn
        '
        Me.ErrorCodeColumn.Text = "Error"
        Me.ErrorCodeColumn.Width = 108
        '
        'ErrorCountColumn
        '
        Me.ErrorCountColumn.Text = "Count"
        Me.ErrorCountColumn.Width = 119
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ErrorsListView)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ProjectsListView)
        Me.SplitContainer2.Size = New System.Drawing.Size(800, 438)
        Me.SplitContainer2.SplitterDistance = 278
        Me.SplitContainer2.TabIndex = 0
        '
        'ErrorsListView
        '
        Me.ErrorsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ErrorIdColumn, Me.ErrorLineColumn, Me.ErrorProjectColumn, Me.ErrorFileColumn, Me.ErrorMessageColumn, Me.ErrorSourceColumn, Me.ErrorTextColumn})
        Me.ErrorsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorsListView.EvenColor = System.Drawing.Color.LemonChiffon
        Me.ErrorsListView.FullRowSelect = True
        Me.ErrorsListView.GridLines = True
        Me.ErrorsListView.HideSelection = False
        Me.ErrorsListView.Location = New System.Drawing.Point(0, 0)
        Me.ErrorsListView.Name = "ErrorsListView"
        Me.ErrorsListView.OddColor = System.Drawing.Color.White
        Me.ErrorsListView.Size = New System.Drawing.Size(800, 278)
        Me.ErrorsListView.TabIndex = 7
        Me.ErrorsListView.UseCompatibleStateImageBehavior = False
        Me.ErrorsListView.View = System.Windows.Forms.View.Details
        '
        'ErrorIdColumn
        '
        Me.ErrorIdColumn.Text = "Project"
        Me.ErrorIdColumn.Width = 135
        '
        'ErrorLineColumn
        '
        Me.ErrorLineColumn.Text = "Code"
        Me.ErrorLineColumn.Width = 69
        '
        'ErrorProjectColumn
        '
        Me.ErrorProjectColumn.Text = "Count"
        '
        'ErrorMessageColumn
        '
        Me.ErrorMessageColumn.Text = "FileName"
        Me.ErrorMessageColumn.Width = 204
        '
        'ErrorSourceColumn
        '
        Me.ErrorSourceColumn.Text = "Entity"
        Me.ErrorSourceColumn.Width = 172
        '
        'ErrorTextColumn
        '
        Me.ErrorTextColumn.Text = "Body"
        Me.ErrorTextColumn.Width = 279
        '
        'ProjectsListView
        '
        Me.ProjectsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProjectNameColumn, Me.ProjectDetailColumn})
        Me.ProjectsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectsListView.EvenColor = System.Drawing.Color.LemonChiffon
        Me.ProjectsListView.FullRowSelect = True
        Me.ProjectsListView.GridLines = True
        Me.ProjectsListView.HideSelection = False
        Me.ProjectsListView.Location = New System.Drawing.Point(0, 0)
        Me.ProjectsListView.Name = "ProjectsListView"
        Me.ProjectsListView.OddColor = System.Drawing.Color.White
        Me.ProjectsListView.Size = New System.Drawing.Size(800, 156)
        Me.ProjectsListView.TabIndex = 0
        Me.ProjectsListView.UseCompatibleStateImageBehavior = False
        Me.ProjectsListView.View = System.Windows.Forms.View.Details
        '
        'ProjectNameColumn
        '
        Me.ProjectNameColumn.Text = "Project"
        Me.ProjectNameColumn.Width = 277
        '
        'ProjectDetailColumn
        '
        Me.ProjectDetailColumn.Text = "Count"
        '
        'ErrorFileColumn
        '
        Me.ErrorFileColumn.Text = "Raw Error"
        Me.ErrorFileColumn.Width = 159
        '
        'frmCompileErrorsForGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1083, 460)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmCompileErrorsForGroup"
        Me.Text = "Compile Errors"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ProjectsListView As ReportListView.ReportListView
    Friend WithEvents ProjectNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectDetailColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorCodesListView As ReportListView.ReportListView
    Friend WithEvents ErrorCodeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorCountColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorsListView As ReportListView.ReportListView
    Friend WithEvents ErrorIdColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorLineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorProjectColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorMessageColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorSourceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorTextColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ErrorFileColumn As System.Windows.Forms.ColumnHeader
End Class
