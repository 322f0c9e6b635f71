<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompilerErrorFix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblCsLineNumberBefore As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblCsLineNumberAfter As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblVbLineNumber As System.Windows.Forms.Label
    Friend WithEvents lblSeverityPrompt As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblErrorCode As System.Windows.Forms.Label
    Friend WithEvents lblTargetLineBefore As System.Windows.Forms.Label
    Friend WithEvents VbSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents seVb As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents seCSharpBefore As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents txtErrorText As System.Windows.Forms.TextBox
    Friend WithEvents seCSharpAfter As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents lblTargetLineAfter As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompilerErrorFix))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim Document3 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Me.VbSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.lblCsLineNumberBefore = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblErrorCode = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblCsLineNumberAfter = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblVbLineNumber = New System.Windows.Forms.Label
        Me.lblTargetLineBefore = New System.Windows.Forms.Label
        Me.lblSeverityPrompt = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblTargetLineAfter = New System.Windows.Forms.Label
        Me.seVb = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.seCSharpBefore = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.txtErrorText = New System.Windows.Forms.TextBox
        Me.seCSharpAfter = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.SuspendLayout()
        '
        'VbSyntaxLanguage1
        '
        Me.VbSyntaxLanguage1.ErrorDisplayEnabled = False
        '
        'CSharpSyntaxLanguage1
        '
        Me.CSharpSyntaxLanguage1.ErrorDisplayEnabled = False
        '
        'lblCsLineNumberBefore
        '
        Me.lblCsLineNumberBefore.ForeColor = System.Drawing.Color.Teal
        Me.lblCsLineNumberBefore.Location = New System.Drawing.Point(16, 206)
        Me.lblCsLineNumberBefore.Name = "lblCsLineNumberBefore"
        Me.lblCsLineNumberBefore.Size = New System.Drawing.Size(48, 19)
        Me.lblCsLineNumberBefore.TabIndex = 93
        Me.lblCsLineNumberBefore.Tag = "label11"
        Me.lblCsLineNumberBefore.Text = "cslinenum"
        Me.lblCsLineNumberBefore.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCancel
        '
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageIndex = 32
        Me.btnCancel.ImageList = Me.ImageList1
        Me.btnCancel.Location = New System.Drawing.Point(8, 412)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 24)
        Me.btnCancel.TabIndex = 92
        Me.btnCancel.Text = "&Cancel"
        '
        'lblErrorCode
        '
        Me.lblErrorCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblErrorCode.Location = New System.Drawing.Point(72, 15)
        Me.lblErrorCode.Name = "lblErrorCode"
        Me.lblErrorCode.Size = New System.Drawing.Size(507, 16)
        Me.lblErrorCode.TabIndex = 90
        Me.lblErrorCode.Tag = "lblTargetLine"
        Me.lblErrorCode.Text = "Target line"
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(8, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "target code:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        Me.ImageList1.Images.SetKeyName(16, "")
        Me.ImageList1.Images.SetKeyName(17, "")
        Me.ImageList1.Images.SetKeyName(18, "")
        Me.ImageList1.Images.SetKeyName(19, "")
        Me.ImageList1.Images.SetKeyName(20, "")
        Me.ImageList1.Images.SetKeyName(21, "")
        Me.ImageList1.Images.SetKeyName(22, "")
        Me.ImageList1.Images.SetKeyName(23, "")
        Me.ImageList1.Images.SetKeyName(24, "")
        Me.ImageList1.Images.SetKeyName(25, "")
        Me.ImageList1.Images.SetKeyName(26, "")
        Me.ImageList1.Images.SetKeyName(27, "")
        Me.ImageList1.Images.SetKeyName(28, "")
        Me.ImageList1.Images.SetKeyName(29, "")
        Me.ImageList1.Images.SetKeyName(30, "")
        Me.ImageList1.Images.SetKeyName(31, "")
        Me.ImageList1.Images.SetKeyName(32, "")
        Me.ImageList1.Images.SetKeyName(33, "")
        Me.ImageList1.Images.SetKeyName(34, "")
        Me.ImageList1.Images.SetKeyName(35, "")
        Me.ImageList1.Images.SetKeyName(36, "")
        Me.ImageList1.Images.SetKeyName(37, "")
        Me.ImageList1.Images.SetKeyName(38, "")
        Me.ImageList1.Images.SetKeyName(39, "")
        Me.ImageList1.Images.SetKeyName(40, "")
        Me.ImageList1.Images.SetKeyName(41, "")
        Me.ImageList1.Images.SetKeyName(42, "")
        Me.ImageList1.Images.SetKeyName(43, "")
        '
        'Label11
        '
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(8, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "vb code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCsLineNumberAfter
        '
        Me.lblCsLineNumberAfter.ForeColor = System.Drawing.Color.Teal
        Me.lblCsLineNumberAfter.Location = New System.Drawing.Point(12, 318)
        Me.lblCsLineNumberAfter.Name = "lblCsLineNumberAfter"
        Me.lblCsLineNumberAfter.Size = New System.Drawing.Size(52, 17)
        Me.lblCsLineNumberAfter.TabIndex = 75
        Me.lblCsLineNumberAfter.Text = "vblinenum"
        Me.lblCsLineNumberAfter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(8, 86)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 16)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "c# line: after change"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVbLineNumber
        '
        Me.lblVbLineNumber.ForeColor = System.Drawing.Color.Teal
        Me.lblVbLineNumber.Location = New System.Drawing.Point(16, 106)
        Me.lblVbLineNumber.Name = "lblVbLineNumber"
        Me.lblVbLineNumber.Size = New System.Drawing.Size(48, 20)
        Me.lblVbLineNumber.TabIndex = 94
        Me.lblVbLineNumber.Tag = "label11"
        Me.lblVbLineNumber.Text = "cslinenum"
        Me.lblVbLineNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTargetLineBefore
        '
        Me.lblTargetLineBefore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTargetLineBefore.Location = New System.Drawing.Point(8, 186)
        Me.lblTargetLineBefore.Name = "lblTargetLineBefore"
        Me.lblTargetLineBefore.Size = New System.Drawing.Size(104, 16)
        Me.lblTargetLineBefore.TabIndex = 78
        Me.lblTargetLineBefore.Text = "cs compile errors:"
        Me.lblTargetLineBefore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeverityPrompt
        '
        Me.lblSeverityPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeverityPrompt.Location = New System.Drawing.Point(-122, 25)
        Me.lblSeverityPrompt.Name = "lblSeverityPrompt"
        Me.lblSeverityPrompt.Size = New System.Drawing.Size(69, 16)
        Me.lblSeverityPrompt.TabIndex = 69
        Me.lblSeverityPrompt.Text = "Prompt"
        Me.lblSeverityPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(-82, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 16)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Prompt"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTargetLineAfter
        '
        Me.lblTargetLineAfter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTargetLineAfter.Location = New System.Drawing.Point(5, 297)
        Me.lblTargetLineAfter.Name = "lblTargetLineAfter"
        Me.lblTargetLineAfter.Size = New System.Drawing.Size(104, 16)
        Me.lblTargetLineAfter.TabIndex = 95
        Me.lblTargetLineAfter.Text = StringTable.GetText(2089381195)
        Me.lblTargetLineAfter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'seVb
        '
        Me.seVb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document1.Language = Me.VbSyntaxLanguage1
        Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seVb.Document = Document1
        Me.seVb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.seVb.IndicatorMarginVisible = False
        Me.seVb.Location = New System.Drawing.Point(75, 104)
        Me.seVb.Name = "seVb"
        Me.seVb.Size = New System.Drawing.Size(612, 76)
        Me.seVb.TabIndex = 98
        '
        'seCSharpBefore
        '
        Me.seCSharpBefore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document2.Language = Me.CSharpSyntaxLanguage1
        Document2.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seCSharpBefore.Document = Document2
        Me.seCSharpBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.seCSharpBefore.IndicatorMarginVisible = False
        Me.seCSharpBefore.Location = New System.Drawing.Point(75, 204)
        Me.seCSharpBefore.Name = "seCSharpBefore"
        Me.seCSharpBefore.Size = New System.Drawing.Size(612, 80)
        Me.seCSharpBefore.TabIndex = 99
        '
        'txtErrorText
        '
        Me.txtErrorText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtErrorText.Location = New System.Drawing.Point(75, 39)
        Me.txtErrorText.Multiline = True
        Me.txtErrorText.Name = "txtErrorText"
        Me.txtErrorText.Size = New System.Drawing.Size(612, 42)
        Me.txtErrorText.TabIndex = 100
        '
        'seCSharpAfter
        '
        Me.seCSharpAfter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document3.Language = Me.CSharpSyntaxLanguage1
        Document3.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seCSharpAfter.Document = Document3
        Me.seCSharpAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.seCSharpAfter.IndicatorMarginVisible = False
        Me.seCSharpAfter.Location = New System.Drawing.Point(75, 315)
        Me.seCSharpAfter.Name = "seCSharpAfter"
        Me.seCSharpAfter.Size = New System.Drawing.Size(612, 80)
        Me.seCSharpAfter.TabIndex = 101
        '
        'frmCompilerErrorFix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(699, 448)
        Me.Controls.Add(Me.seCSharpAfter)
        Me.Controls.Add(Me.txtErrorText)
        Me.Controls.Add(Me.seCSharpBefore)
        Me.Controls.Add(Me.seVb)
        Me.Controls.Add(Me.lblTargetLineAfter)
        Me.Controls.Add(Me.lblCsLineNumberBefore)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblErrorCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblCsLineNumberAfter)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblVbLineNumber)
        Me.Controls.Add(Me.lblTargetLineBefore)
        Me.Controls.Add(Me.lblSeverityPrompt)
        Me.Controls.Add(Me.Label9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompilerErrorFix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCompilerErrorFix"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
