<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorListForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.lvErrors = New ReportListView.ReportListView
        Me.chErrorText = New System.Windows.Forms.ColumnHeader
        Me.chFileName = New System.Windows.Forms.ColumnHeader
        Me.chLineNbr = New System.Windows.Forms.ColumnHeader
        Me.chLineText = New System.Windows.Forms.ColumnHeader
        Me.chErrorCode = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1031, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1031, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 17)
        Me.lblStatus.Text = "Ready"
        '
        'lvErrors
        '
        Me.lvErrors.AllowDrop = True
        Me.lvErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvErrors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chErrorCode, Me.chErrorText, Me.chFileName, Me.chLineNbr, Me.chLineText})
        Me.lvErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvErrors.EvenColor = System.Drawing.Color.GhostWhite
        Me.lvErrors.FullRowSelect = True
        Me.lvErrors.GridLines = True
        Me.lvErrors.HideSelection = False
        Me.lvErrors.Location = New System.Drawing.Point(0, 25)
        Me.lvErrors.Name = "lvErrors"
        Me.lvErrors.OddColor = System.Drawing.Color.White
        Me.lvErrors.Size = New System.Drawing.Size(1031, 515)
        Me.lvErrors.TabIndex = 98
        Me.lvErrors.Tag = "Customers"
        Me.lvErrors.UseCompatibleStateImageBehavior = False
        Me.lvErrors.View = System.Windows.Forms.View.Details
        '
        'chErrorText
        '
        Me.chErrorText.Text = "Text"
        Me.chErrorText.Width = 349
        '
        'chFileName
        '
        Me.chFileName.Text = "File Name"
        Me.chFileName.Width = 169
        '
        'chLineNbr
        '
        Me.chLineNbr.Text = "Line #"
        Me.chLineNbr.Width = 138
        '
        'chLineText
        '
        Me.chLineText.Text = "Line"
        Me.chLineText.Width = 260
        '
        'chErrorCode
        '
        Me.chErrorCode.Text = "Code"
        Me.chErrorCode.Width = 76
        '
        'ErrorListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1031, 562)
        Me.Controls.Add(Me.lvErrors)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "ErrorListForm"
        Me.Text = "SyntaxReview"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lvErrors As ReportListView.ReportListView
    Friend WithEvents chFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLineNbr As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLineText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorCode As System.Windows.Forms.ColumnHeader
End Class
