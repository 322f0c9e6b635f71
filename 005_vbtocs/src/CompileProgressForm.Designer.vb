<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompileProgressForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompileProgressForm))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTimeRemainingPrompt = New System.Windows.Forms.Label
        Me.lblTimeRemaining = New System.Windows.Forms.Label
        Me.lblSuccessful = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblFailed = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstProjects = New System.Windows.Forms.ListBox
        Me.lblCompilingProjects = New System.Windows.Forms.Label
        Me.lblNotCompiled = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.llKill = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 9)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(406, 23)
        Me.ProgressBar1.TabIndex = 3
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'lblTimeRemainingPrompt
        '
        Me.lblTimeRemainingPrompt.AutoSize = True
        Me.lblTimeRemainingPrompt.Location = New System.Drawing.Point(9, 223)
        Me.lblTimeRemainingPrompt.Name = "lblTimeRemainingPrompt"
        Me.lblTimeRemainingPrompt.Size = New System.Drawing.Size(86, 13)
        Me.lblTimeRemainingPrompt.TabIndex = 4
        Me.lblTimeRemainingPrompt.Text = "Time remaining:"
        '
        'lblTimeRemaining
        '
        Me.lblTimeRemaining.AutoSize = True
        Me.lblTimeRemaining.ForeColor = System.Drawing.Color.Blue
        Me.lblTimeRemaining.Location = New System.Drawing.Point(97, 223)
        Me.lblTimeRemaining.Name = "lblTimeRemaining"
        Me.lblTimeRemaining.Size = New System.Drawing.Size(13, 13)
        Me.lblTimeRemaining.TabIndex = 5
        Me.lblTimeRemaining.Text = "0"
        '
        'lblSuccessful
        '
        Me.lblSuccessful.AutoSize = True
        Me.lblSuccessful.ForeColor = System.Drawing.Color.Blue
        Me.lblSuccessful.Location = New System.Drawing.Point(74, 200)
        Me.lblSuccessful.Name = "lblSuccessful"
        Me.lblSuccessful.Size = New System.Drawing.Size(13, 13)
        Me.lblSuccessful.TabIndex = 7
        Me.lblSuccessful.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Successful:"
        '
        'lblFailed
        '
        Me.lblFailed.AutoSize = True
        Me.lblFailed.ForeColor = System.Drawing.Color.Blue
        Me.lblFailed.Location = New System.Drawing.Point(146, 200)
        Me.lblFailed.Name = "lblFailed"
        Me.lblFailed.Size = New System.Drawing.Size(13, 13)
        Me.lblFailed.TabIndex = 9
        Me.lblFailed.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(107, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Failed:"
        '
        'lstProjects
        '
        Me.lstProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstProjects.FormattingEnabled = True
        Me.lstProjects.Location = New System.Drawing.Point(12, 58)
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.Size = New System.Drawing.Size(407, 134)
        Me.lstProjects.TabIndex = 10
        '
        'lblCompilingProjects
        '
        Me.lblCompilingProjects.AutoSize = True
        Me.lblCompilingProjects.Location = New System.Drawing.Point(12, 40)
        Me.lblCompilingProjects.Name = "lblCompilingProjects"
        Me.lblCompilingProjects.Size = New System.Drawing.Size(96, 13)
        Me.lblCompilingProjects.TabIndex = 11
        Me.lblCompilingProjects.Text = "Compiling Projects:"
        '
        'lblNotCompiled
        '
        Me.lblNotCompiled.AutoSize = True
        Me.lblNotCompiled.ForeColor = System.Drawing.Color.Blue
        Me.lblNotCompiled.Location = New System.Drawing.Point(257, 200)
        Me.lblNotCompiled.Name = "lblNotCompiled"
        Me.lblNotCompiled.Size = New System.Drawing.Size(13, 13)
        Me.lblNotCompiled.TabIndex = 13
        Me.lblNotCompiled.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(181, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Not Compiled:"
        '
        'llKill
        '
        Me.llKill.AutoSize = True
        Me.llKill.Location = New System.Drawing.Point(9, 245)
        Me.llKill.Name = "llKill"
        Me.llKill.Size = New System.Drawing.Size(77, 13)
        Me.llKill.TabIndex = 14
        Me.llKill.TabStop = True
        Me.llKill.Text = "Kill and Stop"
        '
        'CompileProgressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.llKill)
        Me.Controls.Add(Me.lblNotCompiled)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCompilingProjects)
        Me.Controls.Add(Me.lstProjects)
        Me.Controls.Add(Me.lblFailed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblSuccessful)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTimeRemaining)
        Me.Controls.Add(Me.lblTimeRemainingPrompt)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CompileProgressForm"
        Me.Text = "Compiling..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTimeRemainingPrompt As System.Windows.Forms.Label
    Friend WithEvents lblTimeRemaining As System.Windows.Forms.Label
    Friend WithEvents lblSuccessful As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFailed As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstProjects As System.Windows.Forms.ListBox
    Friend WithEvents lblCompilingProjects As System.Windows.Forms.Label
    Friend WithEvents lblNotCompiled As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents llKill As System.Windows.Forms.LinkLabel
End Class
