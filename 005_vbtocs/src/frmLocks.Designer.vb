<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocks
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
        Me.LocksListView = New ReportListView.ReportListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'LocksListView
        '
        Me.LocksListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.LocksListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LocksListView.EvenColor = System.Drawing.Color.LemonChiffon
        Me.LocksListView.FullRowSelect = True
        Me.LocksListView.GridLines = True
        Me.LocksListView.HideSelection = False
        Me.LocksListView.Location = New System.Drawing.Point(0, 0)
        Me.LocksListView.Name = "LocksListView"
        Me.LocksListView.OddColor = System.Drawing.Color.White
        Me.LocksListView.Size = New System.Drawing.Size(629, 531)
        Me.LocksListView.TabIndex = 0
        Me.LocksListView.UseCompatibleStateImageBehavior = False
        Me.LocksListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Locker"
        Me.ColumnHeader1.Width = 333
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Count"
        Me.ColumnHeader2.Width = 82
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Percent"
        Me.ColumnHeader3.Width = 94
        '
        'frmLocks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 531)
        Me.Controls.Add(Me.LocksListView)
        Me.Name = "frmLocks"
        Me.Text = "Locks Analysis"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LocksListView As ReportListView.ReportListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
