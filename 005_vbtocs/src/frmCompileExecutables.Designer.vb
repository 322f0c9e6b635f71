<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompileExecutables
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
        Me.lvProjects = New System.Windows.Forms.ListView
        Me.chProject = New System.Windows.Forms.ColumnHeader
        Me.chTarget = New System.Windows.Forms.ColumnHeader
        Me.chResult = New System.Windows.Forms.ColumnHeader
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.btnCompile = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvProjects
        '
        Me.lvProjects.CheckBoxes = True
        Me.lvProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProject, Me.chTarget, Me.chResult})
        Me.lvProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProjects.FullRowSelect = True
        Me.lvProjects.Location = New System.Drawing.Point(0, 0)
        Me.lvProjects.Name = "lvProjects"
        Me.lvProjects.Size = New System.Drawing.Size(700, 344)
        Me.lvProjects.TabIndex = 0
        Me.lvProjects.UseCompatibleStateImageBehavior = False
        Me.lvProjects.View = System.Windows.Forms.View.Details
        '
        'chProject
        '
        Me.chProject.Text = "Project"
        Me.chProject.Width = 160
        '
        'chTarget
        '
        Me.chTarget.Text = "C# project"
        Me.chTarget.Width = 260
        '
        'chResult
        '
        Me.chResult.Text = "Result"
        Me.chResult.Width = 260
        '
        'btnCompile
        '
        Me.btnCompile.Location = New System.Drawing.Point(3, 3)
        Me.btnCompile.Name = "btnCompile"
        Me.btnCompile.Size = New System.Drawing.Size(80, 26)
        Me.btnCompile.TabIndex = 1
        Me.btnCompile.Text = "Compile"
        Me.btnCompile.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(89, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(175, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.lblStatus.Size = New System.Drawing.Size(0, 22)
        Me.lblStatus.TabIndex = 3
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnCompile)
        Me.flpButtons.Controls.Add(Me.btnClose)
        Me.flpButtons.Controls.Add(Me.lblStatus)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpButtons.Location = New System.Drawing.Point(0, 344)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(700, 36)
        Me.flpButtons.TabIndex = 4
        '
        'frmCompileExecutables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(700, 380)
        Me.Controls.Add(Me.lvProjects)
        Me.Controls.Add(Me.flpButtons)
        Me.Name = "frmCompileExecutables"
        Me.Text = "Compile Converted Projects"
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvProjects As System.Windows.Forms.ListView
    Friend WithEvents chProject As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTarget As System.Windows.Forms.ColumnHeader
    Friend WithEvents chResult As System.Windows.Forms.ColumnHeader
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCompile As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
End Class
