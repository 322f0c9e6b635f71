<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterRegistrationCode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterRegistrationCode))
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.GetCodeLink = New System.Windows.Forms.LinkLabel
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.OrganizationTextBox = New System.Windows.Forms.TextBox
        Me.OrganizationLabel = New System.Windows.Forms.Label
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.LicenseButton = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.InstructionLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(115, 142)
        Me.CodeTextBox.Name = "txtCode"
        Me.CodeTextBox.Size = New System.Drawing.Size(230, 20)
        Me.CodeTextBox.TabIndex = 4
        '
        'PollTimer
        '
        Me.PollTimer.Enabled = True
        Me.PollTimer.Interval = 10
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "btnOk"
        Me.OkButton.Size = New System.Drawing.Size(48, 23)
        Me.OkButton.TabIndex = 6
        Me.OkButton.Text = "Ok"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(57, 3)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "&Exit"
        '
        'GetCodeLink
        '
        Me.GetCodeLink.Location = New System.Drawing.Point(12, 170)
        Me.GetCodeLink.Name = "llGetRegistrationCode"
        Me.GetCodeLink.Size = New System.Drawing.Size(289, 15)
        Me.GetCodeLink.TabIndex = 5
        Me.GetCodeLink.TabStop = True
        Me.GetCodeLink.Text = "If you need registration code, please contact with info@vendor.example"
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(11, 144)
        Me.CodeLabel.Name = "Label3"
        Me.CodeLabel.Size = New System.Drawing.Size(101, 16)
        Me.CodeLabel.TabIndex = 8
        Me.CodeLabel.Text = "Registration Code:"
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(11, 66)
        Me.NameLabel.Name = "Label4"
        Me.NameLabel.Size = New System.Drawing.Size(40, 16)
        Me.NameLabel.TabIndex = 9
        Me.NameLabel.Text = "Name:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(115, 64)
        Me.NameTextBox.Name = "txtName"
        Me.NameTextBox.Size = New System.Drawing.Size(230, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'OrganizationTextBox
        '
        Me.OrganizationTextBox.Location = New System.Drawing.Point(115, 90)
        Me.OrganizationTextBox.Name = "txtOrganizationName"
        Me.OrganizationTextBox.Size = New System.Drawing.Size(230, 20)
        Me.OrganizationTextBox.TabIndex = 2
        '
        'OrganizationLabel
        '
        Me.OrganizationLabel.Location = New System.Drawing.Point(11, 92)
        Me.OrganizationLabel.Name = "Label5"
        Me.OrganizationLabel.Size = New System.Drawing.Size(112, 16)
        Me.OrganizationLabel.TabIndex = 11
        Me.OrganizationLabel.Text = "Organization Name:"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(115, 116)
        Me.EmailTextBox.Name = "txtEmail"
        Me.EmailTextBox.Size = New System.Drawing.Size(230, 20)
        Me.EmailTextBox.TabIndex = 3
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(11, 118)
        Me.EmailLabel.Name = "Label6"
        Me.EmailLabel.Size = New System.Drawing.Size(112, 16)
        Me.EmailLabel.TabIndex = 13
        Me.EmailLabel.Text = "Organization Email:"
        '
        'LicenseButton
        '
        Me.LicenseButton.Location = New System.Drawing.Point(138, 3)
        Me.LicenseButton.Name = "btnLicense"
        Me.LicenseButton.Size = New System.Drawing.Size(88, 24)
        Me.LicenseButton.TabIndex = 8
        Me.LicenseButton.Text = "View &License"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Controls.Add(Me.LicenseButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 217)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(373, 34)
        Me.ButtonPanel.TabIndex = 14
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Location = New System.Drawing.Point(11, 9)
        Me.InstructionLabel.Name = "Label8"
        Me.InstructionLabel.Size = New System.Drawing.Size(349, 52)
        Me.InstructionLabel.TabIndex = 16
        Me.InstructionLabel.Text = resources.GetString("Label8.Text")
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.Location = New System.Drawing.Point(10, 186)
        Me.NoteLabel.Name = "Label7"
        Me.NoteLabel.Size = New System.Drawing.Size(147, 13)
        Me.NoteLabel.TabIndex = 19
        Me.NoteLabel.Text = "Press Ctrl+V to paste key"
        '
        'frmEnterRegistrationCode
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(373, 251)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(Me.EmailLabel)
        Me.Controls.Add(Me.OrganizationTextBox)
        Me.Controls.Add(Me.OrganizationLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.GetCodeLink)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEnterRegistrationCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Simple License Code"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetCodeLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrganizationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrganizationLabel As System.Windows.Forms.Label
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseButton As System.Windows.Forms.Button
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
End Class
