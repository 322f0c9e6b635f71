<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoveDatabaseFile
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FromCaption = New System.Windows.Forms.Label
        Me.CopyButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FromTextBox = New System.Windows.Forms.TextBox
        Me.ToCaption = New System.Windows.Forms.Label
        Me.ToTextBox = New System.Windows.Forms.TextBox
        Me.ReverseLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'FromCaption
        '
        Me.FromCaption.AutoSize = True
        Me.FromCaption.Location = New System.Drawing.Point(11, 10)
        Me.FromCaption.Name = "Label1"
        Me.FromCaption.Size = New System.Drawing.Size(155, 13)
        Me.FromCaption.TabIndex = 0
        Me.FromCaption.Text = "Current database file location:"
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(11, 136)
        Me.CopyButton.Name = "btnCopy"
        Me.CopyButton.Size = New System.Drawing.Size(210, 23)
        Me.CopyButton.TabIndex = 9
        Me.CopyButton.Text = "Copy Database file to new location"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(227, 136)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "Close"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.ForeColor = System.Drawing.Color.Maroon
        Me.StatusLabel.Location = New System.Drawing.Point(12, 107)
        Me.StatusLabel.Name = "lblStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(37, 13)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = "Status"
        '
        'FromTextBox
        '
        Me.FromTextBox.Location = New System.Drawing.Point(11, 26)
        Me.FromTextBox.Name = "txtFrom"
        Me.FromTextBox.Size = New System.Drawing.Size(386, 20)
        Me.FromTextBox.TabIndex = 12
        '
        'ToCaption
        '
        Me.ToCaption.AutoSize = True
        Me.ToCaption.Location = New System.Drawing.Point(11, 57)
        Me.ToCaption.Name = "Label2"
        Me.ToCaption.Size = New System.Drawing.Size(82, 13)
        Me.ToCaption.TabIndex = 13
        Me.ToCaption.Text = "New Location:"
        '
        'ToTextBox
        '
        Me.ToTextBox.Location = New System.Drawing.Point(11, 73)
        Me.ToTextBox.Name = "txtTo"
        Me.ToTextBox.Size = New System.Drawing.Size(386, 20)
        Me.ToTextBox.TabIndex = 14
        '
        'ReverseLink
        '
        Me.ReverseLink.AutoSize = True
        Me.ReverseLink.Location = New System.Drawing.Point(350, 9)
        Me.ReverseLink.Name = "llReverse"
        Me.ReverseLink.Size = New System.Drawing.Size(47, 13)
        Me.ReverseLink.TabIndex = 15
        Me.ReverseLink.TabStop = True
        Me.ReverseLink.Text = "Reverse"
        '
        'frmMoveDatabaseFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 177)
        Me.Controls.Add(Me.ReverseLink)
        Me.Controls.Add(Me.ToTextBox)
        Me.Controls.Add(Me.ToCaption)
        Me.Controls.Add(Me.FromTextBox)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.FromCaption)
        Me.Name = "frmMoveDatabaseFile"
        Me.Text = "Move Database File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FromCaption As System.Windows.Forms.Label
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToCaption As System.Windows.Forms.Label
    Friend WithEvents ToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReverseLink As System.Windows.Forms.LinkLabel
End Class
