<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddVBFilesToProjects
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddVBFilesToProjects))
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.ClassNamesBox = New System.Windows.Forms.TextBox
        Me.ClassNamesLabel = New System.Windows.Forms.Label
        Me.TemplateLabel = New System.Windows.Forms.Label
        Me.ClassTemplateBox = New System.Windows.Forms.TextBox
        Me.LogLabel = New System.Windows.Forms.Label
        Me.LogBox = New System.Windows.Forms.TextBox
        Me.AddGoButton = New System.Windows.Forms.Button
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(13, 13)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(725, 36)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = resources.GetString("Label1.Text")
        '
        'ClassNamesBox
        '
        Me.ClassNamesBox.Location = New System.Drawing.Point(16, 73)
        Me.ClassNamesBox.Multiline = True
        Me.ClassNamesBox.Name = "txtClassNames"
        Me.ClassNamesBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ClassNamesBox.Size = New System.Drawing.Size(440, 186)
        Me.ClassNamesBox.TabIndex = 1
        '
        'ClassNamesLabel
        '
        Me.ClassNamesLabel.AutoSize = True
        Me.ClassNamesLabel.Location = New System.Drawing.Point(16, 54)
        Me.ClassNamesLabel.Name = "Label2"
        Me.ClassNamesLabel.Size = New System.Drawing.Size(219, 13)
        Me.ClassNamesLabel.TabIndex = 2
        Me.ClassNamesLabel.Text = "名前空間の前に追加する名前空間（_Classes）"
        '
        'TemplateLabel
        '
        Me.TemplateLabel.Location = New System.Drawing.Point(462, 54)
        Me.TemplateLabel.Name = "Label3"
        Me.TemplateLabel.Size = New System.Drawing.Size(395, 16)
        Me.TemplateLabel.TabIndex = 4
        Me.TemplateLabel.Text = "ClassTemplateの内容"
        '
        'ClassTemplateBox
        '
        Me.ClassTemplateBox.Location = New System.Drawing.Point(462, 73)
        Me.ClassTemplateBox.Multiline = True
        Me.ClassTemplateBox.Name = "txtClassTemplate"
        Me.ClassTemplateBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ClassTemplateBox.Size = New System.Drawing.Size(440, 186)
        Me.ClassTemplateBox.TabIndex = 3
        Me.ClassTemplateBox.Text = resources.GetString("txtClassTemplate.Text")
        '
        'LogLabel
        '
        Me.LogLabel.AutoSize = True
        Me.LogLabel.Location = New System.Drawing.Point(16, 300)
        Me.LogLabel.Name = "Label4"
        Me.LogLabel.Size = New System.Drawing.Size(28, 13)
        Me.LogLabel.TabIndex = 5
        Me.LogLabel.Text = "Log"
        '
        'LogBox
        '
        Me.LogBox.Location = New System.Drawing.Point(19, 316)
        Me.LogBox.Multiline = True
        Me.LogBox.Name = "txtLog"
        Me.LogBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.LogBox.Size = New System.Drawing.Size(883, 186)
        Me.LogBox.TabIndex = 6
        '
        'AddGoButton
        '
        Me.AddGoButton.Location = New System.Drawing.Point(19, 265)
        Me.AddGoButton.Name = "btnAddGo"
        Me.AddGoButton.Size = New System.Drawing.Size(75, 23)
        Me.AddGoButton.TabIndex = 7
        Me.AddGoButton.Text = "Go"
        Me.AddGoButton.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(16, 509)
        Me.ProgressBar.Name = "ProgressBar1"
        Me.ProgressBar.Size = New System.Drawing.Size(886, 23)
        Me.ProgressBar.TabIndex = 8
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(15, 539)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'frmAddVBFilesToProjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 578)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.AddGoButton)
        Me.Controls.Add(Me.LogBox)
        Me.Controls.Add(Me.LogLabel)
        Me.Controls.Add(Me.TemplateLabel)
        Me.Controls.Add(Me.ClassTemplateBox)
        Me.Controls.Add(Me.ClassNamesLabel)
        Me.Controls.Add(Me.ClassNamesBox)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Name = "frmAddVBFilesToProjects"
        Me.Text = "Add VB Files To Projects"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ClassNamesBox As System.Windows.Forms.TextBox
    Friend WithEvents ClassNamesLabel As System.Windows.Forms.Label
    Friend WithEvents TemplateLabel As System.Windows.Forms.Label
    Friend WithEvents ClassTemplateBox As System.Windows.Forms.TextBox
    Friend WithEvents LogLabel As System.Windows.Forms.Label
    Friend WithEvents LogBox As System.Windows.Forms.TextBox
    Friend WithEvents AddGoButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
