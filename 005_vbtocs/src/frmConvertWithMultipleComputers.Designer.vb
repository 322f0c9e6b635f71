<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertWithMultipleComputers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertWithMultipleComputers))
        Me.ColumnHeader3 = (New System.Windows.Forms.ColumnHeader)
        Me.lblEstimatedTimeLeft = (New System.Windows.Forms.Label)
        Me.ColumnHeader4 = (New System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = (New System.Windows.Forms.ColumnHeader)
        Me.Label1 = (New System.Windows.Forms.Label)
        Me.ColumnHeader5 = (New System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = (New System.Windows.Forms.ColumnHeader)
        Me.pbStatus = (New System.Windows.Forms.ProgressBar)
        Me.sbpConverting = (New System.Windows.Forms.StatusBarPanel)
        Me.btnClose = (New System.Windows.Forms.Button)
        Me.sbpTime = (New System.Windows.Forms.StatusBarPanel)
        Me.sbpStatus = (New System.Windows.Forms.StatusBarPanel)
        Me.lvComputer = (New System.Windows.Forms.ListView)
        Me.ColumnHeader6 = (New System.Windows.Forms.ColumnHeader)
        Me.Timer1 = (New System.Windows.Forms.Timer(Me.components))
        Me.btnStop = (New System.Windows.Forms.Button)
        Me.sbStatus = (New System.Windows.Forms.StatusBar)
        Me.lblConverting = (New System.Windows.Forms.Label)
        CType(Me.sbpConverting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Time"
        Me.ColumnHeader3.Width = 53
        '
        'lblEstimatedTimeLeft
        '
        Me.lblEstimatedTimeLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEstimatedTimeLeft.AutoSize = True
        Me.lblEstimatedTimeLeft.ForeColor = System.Drawing.Color.Navy
        Me.lblEstimatedTimeLeft.Location = New System.Drawing.Point(103, 200)
        Me.lblEstimatedTimeLeft.Name = "lblEstimatedTimeLeft"
        Me.lblEstimatedTimeLeft.Size = New System.Drawing.Size(49, 13)
        Me.lblEstimatedTimeLeft.TabIndex = 56
        Me.lblEstimatedTimeLeft.Text = "Waiting.."
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "State"
        Me.ColumnHeader4.Width = 81
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Files"
        Me.ColumnHeader2.Width = 67
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Estimated time left:"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Computer"
        Me.ColumnHeader5.Width = 64
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Message"
        Me.ColumnHeader1.Width = 135
        '
        'pbStatus
        '
        Me.pbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbStatus.Location = New System.Drawing.Point(7, 166)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(495, 23)
        Me.pbStatus.TabIndex = 54
        '
        'sbpConverting
        '
        Me.sbpConverting.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpConverting.Name = "sbpConverting"
        Me.sbpConverting.Width = 315
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(425, 195)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 53
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sbpTime
        '
        Me.sbpTime.Icon = CType(resources.GetObject("sbpTime.Icon"), System.Drawing.Icon)
        Me.sbpTime.Name = "sbpTime"
        Me.sbpTime.Text = "00:00"
        Me.sbpTime.Width = 80
        '
        'sbpStatus
        '
        Me.sbpStatus.Name = "sbpStatus"
        '
        'lvComputer
        '
        Me.lvComputer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvComputer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvComputer.FullRowSelect = True
        Me.lvComputer.GridLines = True
        Me.lvComputer.Location = New System.Drawing.Point(7, 25)
        Me.lvComputer.Name = "lvComputer"
        Me.lvComputer.Size = New System.Drawing.Size(495, 135)
        Me.lvComputer.TabIndex = 51
        Me.lvComputer.UseCompatibleStateImageBehavior = False
        Me.lvComputer.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Project id"
        Me.ColumnHeader6.Width = 67
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStop.Location = New System.Drawing.Point(344, 195)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 52
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'sbStatus
        '
        Me.sbStatus.Location = New System.Drawing.Point(0, 224)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpStatus, Me.sbpConverting, Me.sbpTime})
        Me.sbStatus.ShowPanels = True
        Me.sbStatus.Size = New System.Drawing.Size(512, 21)
        Me.sbStatus.TabIndex = 50
        Me.sbStatus.Text = "StatusBar1"
        '
        'lblConverting
        '
        Me.lblConverting.AutoSize = True
        Me.lblConverting.Location = New System.Drawing.Point(6, 7)
        Me.lblConverting.Name = "lblConverting"
        Me.lblConverting.Size = New System.Drawing.Size(106, 13)
        Me.lblConverting.TabIndex = 57
        Me.lblConverting.Text = "Converting projects.."
        '
        'frmConvertWithMultipleComputers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(512, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblConverting)
        Me.Controls.Add(Me.lblEstimatedTimeLeft)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbStatus)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lvComputer)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.sbStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConvertWithMultipleComputers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert Projects"
        CType(Me.sbpConverting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblEstimatedTimeLeft As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents sbpConverting As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sbpTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lvComputer As System.Windows.Forms.ListView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblConverting As System.Windows.Forms.Label
End Class
