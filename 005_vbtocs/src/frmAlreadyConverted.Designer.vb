<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlreadyConverted
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlreadyConverted))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnConvertAgain = New System.Windows.Forms.Button()
        Me.btnDontConvert = New System.Windows.Forms.Button()
        Me.btnShowPrevious = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.pbHeader = New System.Windows.Forms.PictureBox()
        Me.cboProjectAlreadyConverted = New System.Windows.Forms.ComboBox()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.tlpMessage = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpComboBox = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.pbHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpButtons.SuspendLayout()
        Me.flpMain.SuspendLayout()
        Me.tlpMessage.SuspendLayout()
        Me.flpComboBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Location = New System.Drawing.Point(27, 3)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.lblMessage.Name = StringResources.GetString(729950965)
        Me.lblMessage.Size = New System.Drawing.Size(304, 42)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = StringResources.GetString(729950916)
        '
        'btnConvertAgain
        '
        Me.btnConvertAgain.AutoSize = True
        Me.btnConvertAgain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnConvertAgain.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConvertAgain.Location = New System.Drawing.Point(3, 3)
        Me.btnConvertAgain.Name = StringResources.GetString(729950839)
        Me.btnConvertAgain.Size = New System.Drawing.Size(84, 23)
        Me.btnConvertAgain.TabIndex = 8
        Me.btnConvertAgain.Text = StringResources.GetString(729950809)
        '
        'btnDontConvert
        '
        Me.btnDontConvert.AutoSize = True
        Me.btnDontConvert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDontConvert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDontConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDontConvert.Location = New System.Drawing.Point(281, 3)
        Me.btnDontConvert.Name = StringResources.GetString(729950637)
        Me.btnDontConvert.Size = New System.Drawing.Size(50, 23)
        Me.btnDontConvert.TabIndex = 10
        Me.btnDontConvert.Text = StringResources.GetString(729950640)
        '
        'btnShowPrevious
        '
        Me.btnShowPrevious.AutoSize = True
        Me.btnShowPrevious.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnShowPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowPrevious.ImageIndex = 0
        Me.btnShowPrevious.Location = New System.Drawing.Point(93, 3)
        Me.btnShowPrevious.Name = StringResources.GetString(729950595)
        Me.btnShowPrevious.Size = New System.Drawing.Size(182, 23)
        Me.btnShowPrevious.TabIndex = 9
        Me.btnShowPrevious.Text = StringResources.GetString(729950613)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject(StringResources.GetString(729950670)), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject(StringResources.GetString(729950505)), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        '
        'pbHeader
        '
        Me.pbHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbHeader.Image = CType(resources.GetObject(StringResources.GetString(729950516)), System.Drawing.Image)
        Me.pbHeader.Location = New System.Drawing.Point(3, 3)
        Me.pbHeader.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.pbHeader.Name = StringResources.GetString(729950495)
        Me.pbHeader.Size = New System.Drawing.Size(24, 24)
        Me.pbHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbHeader.TabIndex = 6
        Me.pbHeader.TabStop = False
        '
        'cboProjectAlreadyConverted
        '
        Me.cboProjectAlreadyConverted.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjectAlreadyConverted.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProjectAlreadyConverted.Items.AddRange(New Object() {StringResources.GetString(729950568), StringResources.GetString(729950535), StringResources.GetString(729950337), StringResources.GetString(729950413)})
        Me.cboProjectAlreadyConverted.Location = New System.Drawing.Point(3, 3)
        Me.cboProjectAlreadyConverted.Name = StringResources.GetString(729950256)
        Me.cboProjectAlreadyConverted.Size = New System.Drawing.Size(235, 21)
        Me.cboProjectAlreadyConverted.TabIndex = 7
        '
        'flpButtons
        '
        Me.flpButtons.AutoSize = True
        Me.flpButtons.Controls.Add(Me.btnConvertAgain)
        Me.flpButtons.Controls.Add(Me.btnShowPrevious)
        Me.flpButtons.Controls.Add(Me.btnDontConvert)
        Me.flpButtons.Location = New System.Drawing.Point(3, 64)
        Me.flpButtons.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.flpButtons.Name = StringResources.GetString(729950231)
        Me.flpButtons.Size = New System.Drawing.Size(334, 29)
        Me.flpButtons.TabIndex = 11
        Me.flpButtons.WrapContents = False
        '
        'flpMain
        '
        Me.flpMain.AutoSize = True
        Me.flpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMain.Controls.Add(Me.tlpMessage)
        Me.flpMain.Controls.Add(Me.flpButtons)
        Me.flpMain.Controls.Add(Me.FlowLayoutPanel1)
        Me.flpMain.Controls.Add(Me.flpComboBox)
        Me.flpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMain.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMain.Location = New System.Drawing.Point(0, 0)
        Me.flpMain.Name = StringResources.GetString(729950310)
        Me.flpMain.Size = New System.Drawing.Size(351, 280)
        Me.flpMain.TabIndex = 13
        '
        'tlpMessage
        '
        Me.tlpMessage.AutoSize = True
        Me.tlpMessage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMessage.ColumnCount = 2
        Me.tlpMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMessage.Controls.Add(Me.pbHeader, 0, 0)
        Me.tlpMessage.Controls.Add(Me.lblMessage, 1, 0)
        Me.tlpMessage.Location = New System.Drawing.Point(3, 8)
        Me.tlpMessage.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.tlpMessage.Name = StringResources.GetString(729950320)
        Me.tlpMessage.RowCount = 1
        Me.tlpMessage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMessage.Size = New System.Drawing.Size(334, 45)
        Me.tlpMessage.TabIndex = 22
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 99)
        Me.FlowLayoutPanel1.Name = StringResources.GetString(729956041)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(0, 0)
        Me.FlowLayoutPanel1.TabIndex = 14
        '
        'flpComboBox
        '
        Me.flpComboBox.AutoSize = True
        Me.flpComboBox.Controls.Add(Me.cboProjectAlreadyConverted)
        Me.flpComboBox.Location = New System.Drawing.Point(3, 105)
        Me.flpComboBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.flpComboBox.Name = StringResources.GetString(729950279)
        Me.flpComboBox.Size = New System.Drawing.Size(241, 27)
        Me.flpComboBox.TabIndex = 21
        '
        'frmAlreadyConverted
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btnDontConvert
        Me.ClientSize = New System.Drawing.Size(351, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.flpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = StringResources.GetString(729950293)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.GetString(729952179)
        CType(Me.pbHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.flpMain.ResumeLayout(False)
        Me.flpMain.PerformLayout()
        Me.tlpMessage.ResumeLayout(False)
        Me.tlpMessage.PerformLayout()
        Me.flpComboBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnConvertAgain As System.Windows.Forms.Button
    Friend WithEvents btnDontConvert As System.Windows.Forms.Button
    Friend WithEvents btnShowPrevious As System.Windows.Forms.Button
    Friend WithEvents pbHeader As System.Windows.Forms.PictureBox
    Friend WithEvents cboProjectAlreadyConverted As System.Windows.Forms.ComboBox
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpMain As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpComboBox As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tlpMessage As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList

End Class
