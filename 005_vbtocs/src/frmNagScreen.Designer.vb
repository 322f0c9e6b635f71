<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNagScreen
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
        Me.lblTrial = New System.Windows.Forms.Label
        Me.btnContinue = New System.Windows.Forms.Button
        Me.btnBuy = New System.Windows.Forms.Button
        Me.btnEnterCode = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTrial
        '
        Me.lblTrial.Location = New System.Drawing.Point(12, 12)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(420, 80)
        Me.lblTrial.TabIndex = 3
        '
        'btnContinue
        '
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinue.Location = New System.Drawing.Point(312, 104)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(120, 25)
        Me.btnContinue.TabIndex = 0
        Me.btnContinue.Text = "Continue Trial"
        '
        'btnBuy
        '
        Me.btnBuy.Location = New System.Drawing.Point(12, 104)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(120, 25)
        Me.btnBuy.TabIndex = 1
        Me.btnBuy.Text = "Buy Now"
        '
        'btnEnterCode
        '
        Me.btnEnterCode.Location = New System.Drawing.Point(138, 104)
        Me.btnEnterCode.Name = "btnEnterCode"
        Me.btnEnterCode.Size = New System.Drawing.Size(168, 25)
        Me.btnEnterCode.TabIndex = 2
        Me.btnEnterCode.Text = "Enter Registration Code..."
        '
        'frmNagScreen
        '
        Me.AcceptButton = Me.btnContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnContinue
        Me.ClientSize = New System.Drawing.Size(444, 141)
        Me.Controls.Add(Me.btnEnterCode)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.lblTrial)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNagScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trial Version"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents btnEnterCode As System.Windows.Forms.Button
End Class
