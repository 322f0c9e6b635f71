Partial Class frmLineFixHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ErrorListView As ReportListView.ReportListView
    Friend WithEvents HeaderCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderMessage As System.Windows.Forms.ColumnHeader
    Friend WithEvents CsLineNumberLabel As System.Windows.Forms.Label
    Friend WithEvents CsLineCaption As System.Windows.Forms.Label
    Friend WithEvents VbLineCaption As System.Windows.Forms.Label
    Friend WithEvents VbLineNumberLabel As System.Windows.Forms.Label
    Friend WithEvents VbLineTextLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderId As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderNote As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderLineBefore As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderLineAfter As System.Windows.Forms.ColumnHeader
    Friend WithEvents TargetLineNumberLabel As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLineFixHistory))
        Me.ErrorListView = New ReportListView.ReportListView
        Me.HeaderId = New System.Windows.Forms.ColumnHeader
        Me.HeaderCode = New System.Windows.Forms.ColumnHeader
        Me.HeaderMessage = New System.Windows.Forms.ColumnHeader
        Me.HeaderLineBefore = New System.Windows.Forms.ColumnHeader
        Me.HeaderLineAfter = New System.Windows.Forms.ColumnHeader
        Me.HeaderFile = New System.Windows.Forms.ColumnHeader
        Me.HeaderNote = New System.Windows.Forms.ColumnHeader
        Me.TargetLineNumberLabel = New System.Windows.Forms.Label
        Me.CsLineNumberLabel = New System.Windows.Forms.Label
        Me.VbLineNumberLabel = New System.Windows.Forms.Label
        Me.CsLineCaption = New System.Windows.Forms.Label
        Me.VbLineTextLabel = New System.Windows.Forms.Label
        Me.VbLineCaption = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ErrorListView
        '
        Me.ErrorListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErrorListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HeaderId, Me.HeaderCode, Me.HeaderMessage, Me.HeaderLineBefore, Me.HeaderLineAfter, Me.HeaderFile, Me.HeaderNote})
        Me.ErrorListView.EvenColor = System.Drawing.Color.GhostWhite
        Me.ErrorListView.FullRowSelect = True
        Me.ErrorListView.GridLines = True
        Me.ErrorListView.HideSelection = False
        Me.ErrorListView.Location = New System.Drawing.Point(8, 48)
        Me.ErrorListView.MultiSelect = False
        Me.ErrorListView.Name = "ErrorListView"
        Me.ErrorListView.OddColor = System.Drawing.Color.White
        Me.ErrorListView.Size = New System.Drawing.Size(648, 352)
        Me.ErrorListView.TabIndex = 1
        Me.ErrorListView.View = System.Windows.Forms.View.Details
        '
        'HeaderId
        '
        Me.HeaderId.Text = ""
        '
        'HeaderCode
        '
        Me.HeaderCode.Text = ""
        '
        'HeaderMessage
        '
        Me.HeaderMessage.Text = ""
        Me.HeaderMessage.Width = 210
        '
        'HeaderLineBefore
        '
        Me.HeaderLineBefore.Text = ""
        Me.HeaderLineBefore.Width = 187
        '
        'HeaderLineAfter
        '
        Me.HeaderLineAfter.Text = ""
        Me.HeaderLineAfter.Width = 224
        '
        'HeaderFile
        '
        Me.HeaderFile.Text = ""
        '
        'HeaderNote
        '
        Me.HeaderNote.Text = ""
        '
        'TargetLineNumberLabel
        '
        Me.TargetLineNumberLabel.Location = New System.Drawing.Point(8, 8)
        Me.TargetLineNumberLabel.Name = "TargetLineNumberLabel"
        Me.TargetLineNumberLabel.Size = New System.Drawing.Size(72, 16)
        Me.TargetLineNumberLabel.TabIndex = 2
        Me.TargetLineNumberLabel.Text = ""
        '
        'CsLineNumberLabel
        '
        Me.CsLineNumberLabel.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.CsLineNumberLabel.Location = New System.Drawing.Point(77, 8)
        Me.CsLineNumberLabel.Name = "CsLineNumberLabel"
        Me.CsLineNumberLabel.Size = New System.Drawing.Size(40, 16)
        Me.CsLineNumberLabel.TabIndex = 3
        Me.CsLineNumberLabel.Text = ""
        '
        'VbLineNumberLabel
        '
        Me.VbLineNumberLabel.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.VbLineNumberLabel.Location = New System.Drawing.Point(204, 8)
        Me.VbLineNumberLabel.Name = "VbLineNumberLabel"
        Me.VbLineNumberLabel.Size = New System.Drawing.Size(40, 16)
        Me.VbLineNumberLabel.TabIndex = 5
        Me.VbLineNumberLabel.Text = ""
        '
        'CsLineCaption
        '
        Me.CsLineCaption.Location = New System.Drawing.Point(115, 8)
        Me.CsLineCaption.Name = "CsLineCaption"
        Me.CsLineCaption.Size = New System.Drawing.Size(96, 16)
        Me.CsLineCaption.TabIndex = 4
        Me.CsLineCaption.Text = ""
        '
        'VbLineTextLabel
        '
        Me.VbLineTextLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VbLineTextLabel.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.VbLineTextLabel.Location = New System.Drawing.Point(320, 8)
        Me.VbLineTextLabel.Name = "VbLineTextLabel"
        Me.VbLineTextLabel.Size = New System.Drawing.Size(336, 32)
        Me.VbLineTextLabel.TabIndex = 7
        Me.VbLineTextLabel.Text = ""
        '
        'VbLineCaption
        '
        Me.VbLineCaption.Location = New System.Drawing.Point(248, 8)
        Me.VbLineCaption.Name = "VbLineCaption"
        Me.VbLineCaption.Size = New System.Drawing.Size(72, 16)
        Me.VbLineCaption.TabIndex = 6
        Me.VbLineCaption.Text = ""
        '
        'frmLineFixHistory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(664, 405)
        Me.Controls.Add(Me.VbLineTextLabel)
        Me.Controls.Add(Me.VbLineCaption)
        Me.Controls.Add(Me.VbLineNumberLabel)
        Me.Controls.Add(Me.CsLineCaption)
        Me.Controls.Add(Me.CsLineNumberLabel)
        Me.Controls.Add(Me.TargetLineNumberLabel)
        Me.Controls.Add(Me.ErrorListView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLineFixHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
End Class
