Partial Public Class frmCompilerError
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim seCSharp_Document As ActiproSoftware.SyntaxEditor.Document
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompilerError))
        seCSharp_Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Dim seVb_Document As ActiproSoftware.SyntaxEditor.Document
        seVb_Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer2 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Me.CSharpSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.VbSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.lblVbLineNbr = New System.Windows.Forms.Label
        Me.lblCsAfterLine = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSeverityPrompt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ilLinks = New System.Windows.Forms.ImageList(Me.components)
        Me.lblFilePrompt = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblErrorTextPrompt = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblErrorCode = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.llLineFixHistory = New System.Windows.Forms.LinkLabel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.pnlCode = New System.Windows.Forms.Panel
        Me.seCSharp = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.lblVbPrompt = New System.Windows.Forms.Label
        Me.seVb = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.lblCSharpPrompt = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'CSharpSyntaxLanguage1
        '
        Me.CSharpSyntaxLanguage1.ErrorDisplayEnabled = False
        '
        'VbSyntaxLanguage1
        '
        Me.VbSyntaxLanguage1.ErrorDisplayEnabled = False
        '
        'lblVbLineNbr
        '
        Me.lblVbLineNbr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVbLineNbr.ForeColor = System.Drawing.Color.Teal
        Me.lblVbLineNbr.Location = New System.Drawing.Point(-68, 235)
        Me.lblVbLineNbr.Name = "lblVbLineNbr"
        Me.lblVbLineNbr.Size = New System.Drawing.Size(48, 16)
        Me.lblVbLineNbr.TabIndex = 58
        Me.lblVbLineNbr.Text = "42"
        Me.lblVbLineNbr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCsAfterLine
        '
        Me.lblCsAfterLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCsAfterLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCsAfterLine.Location = New System.Drawing.Point(-12, 323)
        Me.lblCsAfterLine.Name = "lblCsAfterLine"
        Me.lblCsAfterLine.Size = New System.Drawing.Size(568, 48)
        Me.lblCsAfterLine.TabIndex = 57
        Me.lblCsAfterLine.Text = resources.GetString("lblCsAfterLine.Text")
        '
        'Label2
        '
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(-84, 299)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "C# Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeverityPrompt
        '
        Me.lblSeverityPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeverityPrompt.Location = New System.Drawing.Point(-84, 43)
        Me.lblSeverityPrompt.Name = "lblSeverityPrompt"
        Me.lblSeverityPrompt.Size = New System.Drawing.Size(64, 16)
        Me.lblSeverityPrompt.TabIndex = 44
        Me.lblSeverityPrompt.Text = "Severity:"
        Me.lblSeverityPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(16, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "42"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(28, 347)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(568, 48)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(-44, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Severity:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        '
        'lblFilePrompt
        '
        Me.lblFilePrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFilePrompt.Location = New System.Drawing.Point(4, 30)
        Me.lblFilePrompt.Name = "lblFilePrompt"
        Me.lblFilePrompt.Size = New System.Drawing.Size(64, 16)
        Me.lblFilePrompt.TabIndex = 48
        Me.lblFilePrompt.Text = "File Path:"
        Me.lblFilePrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.ImageList1.Images.SetKeyName(44, "")
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDescription.Location = New System.Drawing.Point(74, 56)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(600, 64)
        Me.lblDescription.TabIndex = 53
        Me.lblDescription.Tag = "Label14"
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'lblErrorTextPrompt
        '
        Me.lblErrorTextPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblErrorTextPrompt.Location = New System.Drawing.Point(4, 56)
        Me.lblErrorTextPrompt.Name = "lblErrorTextPrompt"
        Me.lblErrorTextPrompt.Size = New System.Drawing.Size(64, 16)
        Me.lblErrorTextPrompt.TabIndex = 52
        Me.lblErrorTextPrompt.Text = "Description:"
        '
        'lblFile
        '
        Me.lblFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFile.Location = New System.Drawing.Point(74, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(592, 40)
        Me.lblFile.TabIndex = 49
        Me.lblFile.Tag = "Label14"
        Me.lblFile.Text = "Label14"
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(4, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 60
        Me.Label15.Text = "Message:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorCode
        '
        Me.lblErrorCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblErrorCode.Location = New System.Drawing.Point(74, 9)
        Me.lblErrorCode.Name = "lblErrorCode"
        Me.lblErrorCode.Size = New System.Drawing.Size(448, 16)
        Me.lblErrorCode.TabIndex = 61
        Me.lblErrorCode.Tag = "Label7"
        Me.lblErrorCode.Text = "Label8"
        Me.lblErrorCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPrint
        '
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.ImageIndex = 33
        Me.btnPrint.Location = New System.Drawing.Point(3, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(104, 24)
        Me.btnPrint.TabIndex = 69
        Me.btnPrint.Text = "View Message"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageIndex = 32
        Me.btnCancel.Location = New System.Drawing.Point(113, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(58, 24)
        Me.btnCancel.TabIndex = 70
        Me.btnCancel.Text = "Close"
        '
        'llLineFixHistory
        '
        Me.llLineFixHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llLineFixHistory.Location = New System.Drawing.Point(177, 14)
        Me.llLineFixHistory.Name = "llLineFixHistory"
        Me.llLineFixHistory.Size = New System.Drawing.Size(88, 16)
        Me.llLineFixHistory.TabIndex = 71
        Me.llLineFixHistory.TabStop = True
        Me.llLineFixHistory.Text = "Line Fix History"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.llLineFixHistory)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 289)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(688, 40)
        Me.FlowLayoutPanel1.TabIndex = 68
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.seCSharp)
        Me.pnlCode.Controls.Add(Me.lblVbPrompt)
        Me.pnlCode.Controls.Add(Me.seVb)
        Me.pnlCode.Controls.Add(Me.lblCSharpPrompt)
        Me.pnlCode.Location = New System.Drawing.Point(7, 113)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(674, 165)
        Me.pnlCode.TabIndex = 71
        '
        'seCSharp
        '
        Me.seCSharp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        seCSharp_Document.Language = Me.CSharpSyntaxLanguage1
        seCSharp_Document.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seCSharp.Document = seCSharp_Document
        Me.seCSharp.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seCSharp.LineNumberMarginVisible = True
        Me.seCSharp.LineNumberMarginWidth = 40
        Me.seCSharp.Location = New System.Drawing.Point(73, 81)
        Me.seCSharp.Name = "seCSharp"
        VisualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.seCSharp.Renderer = VisualStudio2005SyntaxEditorRenderer1
        Me.seCSharp.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.SmoothScroll
        Me.seCSharp.Size = New System.Drawing.Size(593, 75)
        Me.seCSharp.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seCSharp.TabIndex = 68
        Me.seCSharp.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.WordOrCharacter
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
        'seVb
        '
        Me.seVb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        seVb_Document.Language = Me.VbSyntaxLanguage1
        seVb_Document.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.seVb.Document = seVb_Document
        Me.seVb.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seVb.LineNumberMarginVisible = True
        Me.seVb.LineNumberMarginWidth = 40
        Me.seVb.Location = New System.Drawing.Point(73, 0)
        Me.seVb.Name = "seVb"
        VisualStudio2005SyntaxEditorRenderer2.ResetAllPropertiesOnSystemColorChange = False
        Me.seVb.Renderer = VisualStudio2005SyntaxEditorRenderer2
        Me.seVb.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.SmoothScroll
        Me.seVb.Size = New System.Drawing.Size(593, 75)
        Me.seVb.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seVb.TabIndex = 67
        Me.seVb.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.WordOrCharacter
        '
        'lblCSharpPrompt
        '
        Me.lblCSharpPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCSharpPrompt.Location = New System.Drawing.Point(0, 81)
        Me.lblCSharpPrompt.Name = "lblCSharpPrompt"
        Me.lblCSharpPrompt.Size = New System.Drawing.Size(64, 30)
        Me.lblCSharpPrompt.TabIndex = 38
        Me.lblCSharpPrompt.Text = "C# Code:"
        Me.lblCSharpPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCompilerError
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 329)
        Me.Controls.Add(Me.pnlCode)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.lblErrorCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblFilePrompt)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblErrorTextPrompt)
        Me.Controls.Add(Me.lblFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompilerError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compiler Error"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlCode.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CSharpSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents VbSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents lblVbLineNbr As System.Windows.Forms.Label
    Friend WithEvents lblCsAfterLine As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSeverityPrompt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ilLinks As System.Windows.Forms.ImageList
    Friend WithEvents lblFilePrompt As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorTextPrompt As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents llLineFixHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorCode As System.Windows.Forms.Label
    Friend WithEvents pnlCode As System.Windows.Forms.Panel
    Friend WithEvents seCSharp As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents lblVbPrompt As System.Windows.Forms.Label
    Friend WithEvents seVb As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents lblCSharpPrompt As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
