Partial Class frmNote
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNote))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer2 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Me.VbSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.ilLinks = New System.Windows.Forms.ImageList(Me.components)
        Me.lblVbPrompt = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblNoteType = New System.Windows.Forms.Label
        Me.lblSeverity = New System.Windows.Forms.Label
        Me.lblSeverityPrompt = New System.Windows.Forms.Label
        Me.lblCSharpPrompt = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.seVb = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.seCSharp = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.pnlCode = New System.Windows.Forms.Panel
        Me.llEditNoteType = New System.Windows.Forms.LinkLabel
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlCode.SuspendLayout()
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
        'ilLinks
        '
        Me.ilLinks.ImageStream = CType(resources.GetObject("ilLinks.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilLinks.TransparentColor = System.Drawing.Color.Transparent
        Me.ilLinks.Images.SetKeyName(0, "")
        Me.ilLinks.Images.SetKeyName(1, "")
        Me.ilLinks.Images.SetKeyName(2, "")
        Me.ilLinks.Images.SetKeyName(3, "")
        Me.ilLinks.Images.SetKeyName(4, "")
        Me.ilLinks.Images.SetKeyName(5, "")
        Me.ilLinks.Images.SetKeyName(6, "")
        Me.ilLinks.Images.SetKeyName(7, "")
        Me.ilLinks.Images.SetKeyName(8, "")
        Me.ilLinks.Images.SetKeyName(9, "")
        Me.ilLinks.Images.SetKeyName(10, "")
        Me.ilLinks.Images.SetKeyName(11, "")
        Me.ilLinks.Images.SetKeyName(12, "")
        Me.ilLinks.Images.SetKeyName(13, "")
        Me.ilLinks.Images.SetKeyName(14, "")
        Me.ilLinks.Images.SetKeyName(15, "")
        Me.ilLinks.Images.SetKeyName(16, "")
        Me.ilLinks.Images.SetKeyName(17, "")
        Me.ilLinks.Images.SetKeyName(18, "")
        Me.ilLinks.Images.SetKeyName(19, "")
        Me.ilLinks.Images.SetKeyName(20, "")
        Me.ilLinks.Images.SetKeyName(21, "")
        Me.ilLinks.Images.SetKeyName(22, "")
        Me.ilLinks.Images.SetKeyName(23, "")
        Me.ilLinks.Images.SetKeyName(24, "")
        Me.ilLinks.Images.SetKeyName(25, "")
        Me.ilLinks.Images.SetKeyName(26, "")
        Me.ilLinks.Images.SetKeyName(27, "")
        Me.ilLinks.Images.SetKeyName(28, "")
        Me.ilLinks.Images.SetKeyName(29, "")
        Me.ilLinks.Images.SetKeyName(30, "")
        Me.ilLinks.Images.SetKeyName(31, "")
        Me.ilLinks.Images.SetKeyName(32, "")
        Me.ilLinks.Images.SetKeyName(33, "")
        Me.ilLinks.Images.SetKeyName(34, "")
        Me.ilLinks.Images.SetKeyName(35, "")
        Me.ilLinks.Images.SetKeyName(36, "")
        Me.ilLinks.Images.SetKeyName(37, "")
        Me.ilLinks.Images.SetKeyName(38, "")
        Me.ilLinks.Images.SetKeyName(39, "")
        Me.ilLinks.Images.SetKeyName(40, "")
        Me.ilLinks.Images.SetKeyName(41, "")
        Me.ilLinks.Images.SetKeyName(42, "")
        Me.ilLinks.Images.SetKeyName(43, "")
        Me.ilLinks.Images.SetKeyName(44, "")
        Me.ilLinks.Images.SetKeyName(45, "")
        '
        'lblVbPrompt
        '
        Me.lblVbPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVbPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVbPrompt.Location = New System.Drawing.Point(0, 0)
        Me.lblVbPrompt.Name = "lblVbPrompt"
        Me.lblVbPrompt.Size = New System.Drawing.Size(69, 30)
        Me.lblVbPrompt.TabIndex = 30
        Me.lblVbPrompt.Text = "VB6 Code:"
        Me.lblVbPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFile
        '
        Me.lblFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFile.Location = New System.Drawing.Point(76, 56)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(613, 16)
        Me.lblFile.TabIndex = 29
        Me.lblFile.Text = "Module.bas"
        '
        'Label3
        '
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(4, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Severity:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(4, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Project File:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDescription.Location = New System.Drawing.Point(76, 80)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(600, 93)
        Me.lblDescription.TabIndex = 35
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'Label4
        '
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(4, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNoteType
        '
        Me.lblNoteType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoteType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoteType.Location = New System.Drawing.Point(76, 33)
        Me.lblNoteType.Name = "lblNoteType"
        Me.lblNoteType.Size = New System.Drawing.Size(633, 16)
        Me.lblNoteType.TabIndex = 27
        Me.lblNoteType.Text = "Do It"
        '
        'lblSeverity
        '
        Me.lblSeverity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeverity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSeverity.Location = New System.Drawing.Point(76, 9)
        Me.lblSeverity.Name = "lblSeverity"
        Me.lblSeverity.Size = New System.Drawing.Size(621, 16)
        Me.lblSeverity.TabIndex = 25
        Me.lblSeverity.Text = "This is a serious issue you must do immediately."
        '
        'lblSeverityPrompt
        '
        Me.lblSeverityPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeverityPrompt.Location = New System.Drawing.Point(4, 6)
        Me.lblSeverityPrompt.Name = "lblSeverityPrompt"
        Me.lblSeverityPrompt.Size = New System.Drawing.Size(64, 16)
        Me.lblSeverityPrompt.TabIndex = 24
        Me.lblSeverityPrompt.Text = "Note Type:"
        Me.lblSeverityPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCSharpPrompt
        '
        Me.lblCSharpPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCSharpPrompt.Location = New System.Drawing.Point(0, 86)
        Me.lblCSharpPrompt.Name = "lblCSharpPrompt"
        Me.lblCSharpPrompt.Size = New System.Drawing.Size(64, 30)
        Me.lblCSharpPrompt.TabIndex = 38
        Me.lblCSharpPrompt.Text = "C# Code:"
        Me.lblCSharpPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageIndex = 32
        Me.btnCancel.Location = New System.Drawing.Point(110, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 24)
        Me.btnCancel.TabIndex = 90
        Me.btnCancel.Text = "Close"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.ImageIndex = 33
        Me.btnPrint.Location = New System.Drawing.Point(3, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(101, 24)
        Me.btnPrint.TabIndex = 69
        Me.btnPrint.Text = "Print Note"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 326)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(709, 39)
        Me.FlowLayoutPanel1.TabIndex = 66
        '
        'seVb
        '
        Me.seVb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document1.Language = Me.VbSyntaxLanguage1
        Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seVb.Document = Document1
        Me.seVb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seVb.LineNumberMarginVisible = True
        Me.seVb.LineNumberMarginWidth = 40
        Me.seVb.Location = New System.Drawing.Point(72, 0)
        Me.seVb.Name = "seVb"
        VisualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.seVb.Renderer = VisualStudio2005SyntaxEditorRenderer1
        Me.seVb.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.HorizontalAndVertical
        Me.seVb.Size = New System.Drawing.Size(593, 75)
        Me.seVb.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.Hidden
        Me.seVb.TabIndex = 67
        Me.seVb.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.None
        '
        'seCSharp
        '
        Me.seCSharp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document2.Language = Me.CSharpSyntaxLanguage1
        Document2.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seCSharp.Document = Document2
        Me.seCSharp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seCSharp.LineNumberMarginVisible = True
        Me.seCSharp.LineNumberMarginWidth = 40
        Me.seCSharp.Location = New System.Drawing.Point(72, 81)
        Me.seCSharp.Name = "seCSharp"
        VisualStudio2005SyntaxEditorRenderer2.ResetAllPropertiesOnSystemColorChange = False
        Me.seCSharp.Renderer = VisualStudio2005SyntaxEditorRenderer2
        Me.seCSharp.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.HorizontalAndVertical
        Me.seCSharp.Size = New System.Drawing.Size(593, 75)
        Me.seCSharp.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.Hidden
        Me.seCSharp.TabIndex = 68
        Me.seCSharp.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.None
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.seCSharp)
        Me.pnlCode.Controls.Add(Me.lblVbPrompt)
        Me.pnlCode.Controls.Add(Me.seVb)
        Me.pnlCode.Controls.Add(Me.lblCSharpPrompt)
        Me.pnlCode.Location = New System.Drawing.Point(7, 145)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(674, 165)
        Me.pnlCode.TabIndex = 70
        '
        'llEditNoteType
        '
        Me.llEditNoteType.AutoSize = True
        Me.llEditNoteType.Location = New System.Drawing.Point(576, 12)
        Me.llEditNoteType.Name = "llEditNoteType"
        Me.llEditNoteType.Size = New System.Drawing.Size(106, 13)
        Me.llEditNoteType.TabIndex = 73
        Me.llEditNoteType.TabStop = True
        Me.llEditNoteType.Text = "Edit note type form"
        Me.llEditNoteType.Visible = False
        '
        'frmNote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(709, 365)
        Me.Controls.Add(Me.llEditNoteType)
        Me.Controls.Add(Me.pnlCode)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNoteType)
        Me.Controls.Add(Me.lblSeverity)
        Me.Controls.Add(Me.lblSeverityPrompt)
        Me.Controls.Add(Me.lblFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Note"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlCode.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ilLinks As System.Windows.Forms.ImageList
    Friend WithEvents lblVbPrompt As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSeverity As System.Windows.Forms.Label
    Friend WithEvents lblSeverityPrompt As System.Windows.Forms.Label
    Friend WithEvents lblNoteType As System.Windows.Forms.Label
    Friend WithEvents lblCSharpPrompt As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents VbSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents seVb As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents seCSharp As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents pnlCode As System.Windows.Forms.Panel
    Friend WithEvents llEditNoteType As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
