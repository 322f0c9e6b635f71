<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompilerErrorFix
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompilerErrorFix))

        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim Document3 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Me.VbSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.LblCsLineNumberBefore = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.LblErrorCode = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblCsLineNumberAfter = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LblVbLineNumber = New System.Windows.Forms.Label
        Me.LblTargetLineBefore = New System.Windows.Forms.Label
        Me.LblSeverityPrompt = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LblTargetLineAfter = New System.Windows.Forms.Label
        Me.SeVb = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.SeCSharpBefore = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.TxtErrorText = New System.Windows.Forms.TextBox
        Me.SeCSharpAfter = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.SuspendLayout()
        '
        'VbSyntaxLanguage1
        '
        CType(Me.VbSyntaxLanguage1, ActiproSoftware.SyntaxEditor.SyntaxLanguage).ErrorDisplayEnabled = False
        '
        'CSharpSyntaxLanguage1
        '
        CType(Me.CSharpSyntaxLanguage1, ActiproSoftware.SyntaxEditor.SyntaxLanguage).ErrorDisplayEnabled = False
        '
        'LblCsLineNumberBefore
        '
        Me.LblCsLineNumberBefore.ForeColor = System.Drawing.Color.Teal
        Me.LblCsLineNumberBefore.Location = New System.Drawing.Point(16, 206)
        Me.LblCsLineNumberBefore.Name = "lblCsLineNumberBefore"
        Me.LblCsLineNumberBefore.Size = New System.Drawing.Size(48, 19)
        Me.LblCsLineNumberBefore.TabIndex = 93
        Me.LblCsLineNumberBefore.Tag = "vbToCs.NoI18N"
        Me.LblCsLineNumberBefore.Text = "321"
        Me.LblCsLineNumberBefore.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnCancel
        '
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.ImageIndex = 32
        Me.BtnCancel.ImageList = Me.ImageList1
        Me.BtnCancel.Location = New System.Drawing.Point(8, 412)
        Me.BtnCancel.Name = "btnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(56, 24)
        Me.BtnCancel.TabIndex = 92
        Me.BtnCancel.Text = "&Close"
        '
        'LblErrorCode
        '
        Me.LblErrorCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblErrorCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblErrorCode.Location = New System.Drawing.Point(72, 15)
        Me.LblErrorCode.Name = "Label15"
        Me.LblErrorCode.Size = New System.Drawing.Size(507, 16)
        Me.LblErrorCode.TabIndex = 90
        Me.LblErrorCode.Tag = "vbToCs.NoI18N"
        Me.LblErrorCode.Text = "title line"
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(8, 15)
        Me.Label15.Name = "lblCsLineNumberAfter"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "Category: "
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
        Me.Label11.Text = "Text:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCsLineNumberAfter
        '
        Me.LblCsLineNumberAfter.ForeColor = System.Drawing.Color.Teal
        Me.LblCsLineNumberAfter.Location = New System.Drawing.Point(12, 318)
        Me.LblCsLineNumberAfter.Name = "LblCsLineNumberAfter"
        Me.LblCsLineNumberAfter.Size = New System.Drawing.Size(52, 17)
        Me.LblCsLineNumberAfter.TabIndex = 75
        Me.LblCsLineNumberAfter.Text = ""
        Me.LblCsLineNumberAfter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(8, 86)
        Me.Label17.Name = "lblTargetLineBefore"
        Me.Label17.Size = New System.Drawing.Size(114, 16)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "Error occured on line:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblVbLineNumber
        '
        Me.LblVbLineNumber.ForeColor = System.Drawing.Color.Teal
        Me.LblVbLineNumber.Location = New System.Drawing.Point(16, 106)
        Me.LblVbLineNumber.Name = "Label17"
        Me.LblVbLineNumber.Size = New System.Drawing.Size(48, 20)
        Me.LblVbLineNumber.TabIndex = 94
        Me.LblVbLineNumber.Tag = "vbToCs.NoI18N"
        Me.LblVbLineNumber.Text = "321"
        Me.LblVbLineNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblTargetLineBefore
        '
        Me.LblTargetLineBefore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTargetLineBefore.Location = New System.Drawing.Point(8, 186)
        Me.LblTargetLineBefore.Name = "lblVbLineNumber"
        Me.LblTargetLineBefore.Size = New System.Drawing.Size(104, 16)
        Me.LblTargetLineBefore.TabIndex = 78
        Me.LblTargetLineBefore.Text = "Error occured on line:"
        Me.LblTargetLineBefore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSeverityPrompt
        '
        Me.LblSeverityPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSeverityPrompt.Location = New System.Drawing.Point(-122, 25)
        Me.LblSeverityPrompt.Name = "lblSeverityPrompt"
        Me.LblSeverityPrompt.Size = New System.Drawing.Size(69, 16)
        Me.LblSeverityPrompt.TabIndex = 69
        Me.LblSeverityPrompt.Text = "Severity:"
        Me.LblSeverityPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(-82, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 16)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Severity:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTargetLineAfter
        '
        Me.LblTargetLineAfter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTargetLineAfter.Location = New System.Drawing.Point(5, 297)
        Me.LblTargetLineAfter.Name = "lblErrorCode"
        Me.LblTargetLineAfter.Size = New System.Drawing.Size(104, 16)
        Me.LblTargetLineAfter.TabIndex = 95
        Me.LblTargetLineAfter.Text = "C# Error Code:"
        Me.LblTargetLineAfter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SeVb
        '
        Me.SeVb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document1.Language = CType(Me.VbSyntaxLanguage1, ActiproSoftware.SyntaxEditor.SyntaxLanguage)
        Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.SeVb.Document = Document1
        Me.SeVb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SeVb.IndicatorMarginVisible = False
        Me.SeVb.Location = New System.Drawing.Point(75, 104)
        Me.SeVb.Name = "seVb"
        Me.SeVb.Size = New System.Drawing.Size(612, 76)
        Me.SeVb.TabIndex = 98
        '
        'SeCSharpBefore
        '
        Me.SeCSharpBefore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document2.Language = CType(Me.CSharpSyntaxLanguage1, ActiproSoftware.SyntaxEditor.SyntaxLanguage)
        Document2.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.SeCSharpBefore.Document = Document2
        Me.SeCSharpBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SeCSharpBefore.IndicatorMarginVisible = False
        Me.SeCSharpBefore.Location = New System.Drawing.Point(75, 204)
        Me.SeCSharpBefore.Name = "seCSharpBefore"
        Me.SeCSharpBefore.Size = New System.Drawing.Size(612, 80)
        Me.SeCSharpBefore.TabIndex = 99
        '
        'TxtErrorText
        '
        Me.TxtErrorText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtErrorText.Location = New System.Drawing.Point(75, 39)
        Me.TxtErrorText.Multiline = True
        Me.TxtErrorText.Name = "txtErrorText"
        Me.TxtErrorText.Size = New System.Drawing.Size(612, 42)
        Me.TxtErrorText.TabIndex = 100
        '
        'SeCSharpAfter
        '
        Me.SeCSharpAfter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document3.Language = CType(Me.CSharpSyntaxLanguage1, ActiproSoftware.SyntaxEditor.SyntaxLanguage)
        Document3.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.SeCSharpAfter.Document = Document3
        Me.SeCSharpAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SeCSharpAfter.IndicatorMarginVisible = False
        Me.SeCSharpAfter.Location = New System.Drawing.Point(75, 315)
        Me.SeCSharpAfter.Name = "seCSharpAfter"
        Me.SeCSharpAfter.Size = New System.Drawing.Size(612, 80)
        Me.SeCSharpAfter.TabIndex = 101
        '
        'frmCompilerErrorFix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(699, 448)
        Me.Controls.Add(Me.SeCSharpAfter)
        Me.Controls.Add(Me.TxtErrorText)
        Me.Controls.Add(Me.SeCSharpBefore)
        Me.Controls.Add(Me.SeVb)
        Me.Controls.Add(Me.LblTargetLineAfter)
        Me.Controls.Add(Me.LblCsLineNumberBefore)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.LblErrorCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblCsLineNumberAfter)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblVbLineNumber)
        Me.Controls.Add(Me.LblTargetLineBefore)
        Me.Controls.Add(Me.LblSeverityPrompt)
        Me.Controls.Add(Me.Label9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompilerErrorFix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compiler Errors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
