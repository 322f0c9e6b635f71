<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversionClient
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
        Me.lblPath = New System.Windows.Forms.Label
        Me.txtPathToExecutables = New System.Windows.Forms.TextBox
        Me.chkCopyExecutablesIfChanged = New System.Windows.Forms.CheckBox
        Me.lblComputer = New System.Windows.Forms.Label
        Me.lstLog = New System.Windows.Forms.ListBox
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tmrPoll = New System.Windows.Forms.Timer(Me.components)
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPath
        '
        Me.lblPath.AutoSize = True
        Me.lblPath.Location = New System.Drawing.Point(12, 12)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(220, 13)
        Me.lblPath.TabIndex = 0
        Me.lblPath.Text = "Shared folder of the converter executables:"
        '
        'txtPathToExecutables
        '
        Me.txtPathToExecutables.Location = New System.Drawing.Point(12, 30)
        Me.txtPathToExecutables.Name = "txtPathToExecutables"
        Me.txtPathToExecutables.Size = New System.Drawing.Size(456, 20)
        Me.txtPathToExecutables.TabIndex = 1
        '
        'chkCopyExecutablesIfChanged
        '
        Me.chkCopyExecutablesIfChanged.AutoSize = True
        Me.chkCopyExecutablesIfChanged.Location = New System.Drawing.Point(12, 58)
        Me.chkCopyExecutablesIfChanged.Name = "chkCopyExecutablesIfChanged"
        Me.chkCopyExecutablesIfChanged.Size = New System.Drawing.Size(300, 17)
        Me.chkCopyExecutablesIfChanged.TabIndex = 2
        Me.chkCopyExecutablesIfChanged.Text = "Copy the executables from there when they have changed"
        Me.chkCopyExecutablesIfChanged.UseVisualStyleBackColor = True
        '
        'lblComputer
        '
        Me.lblComputer.AutoSize = True
        Me.lblComputer.Location = New System.Drawing.Point(12, 84)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(0, 13)
        Me.lblComputer.TabIndex = 3
        '
        'lstLog
        '
        Me.lstLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstLog.IntegralHeight = False
        Me.lstLog.Location = New System.Drawing.Point(12, 104)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(456, 170)
        Me.lstLog.TabIndex = 4
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(3, 3)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 26)
        Me.btnStart.TabIndex = 5
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(84, 3)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 26)
        Me.btnStop.TabIndex = 6
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(165, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 26)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(246, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.lblStatus.Size = New System.Drawing.Size(0, 22)
        Me.lblStatus.TabIndex = 8
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnStart)
        Me.flpButtons.Controls.Add(Me.btnStop)
        Me.flpButtons.Controls.Add(Me.btnClose)
        Me.flpButtons.Controls.Add(Me.lblStatus)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.Location = New System.Drawing.Point(0, 282)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(480, 36)
        Me.flpButtons.TabIndex = 9
        '
        'frmConversionClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 318)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.txtPathToExecutables)
        Me.Controls.Add(Me.chkCopyExecutablesIfChanged)
        Me.Controls.Add(Me.lblComputer)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.flpButtons)
        Me.Name = "frmConversionClient"
        Me.Text = "Conversion Client"
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtPathToExecutables As System.Windows.Forms.TextBox
    Friend WithEvents chkCopyExecutablesIfChanged As System.Windows.Forms.CheckBox
    Friend WithEvents lblComputer As System.Windows.Forms.Label
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tmrPoll As System.Windows.Forms.Timer
End Class
