<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProblem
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
    Friend WithEvents IlLinks As System.Windows.Forms.ImageList

	'Required by the Windows Form Designer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProblem))
        Dim document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim visualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Me.VbLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.IlLinks = New System.Windows.Forms.ImageList(Me.components)
        Me.SeverityPromptLabel = New System.Windows.Forms.Label()
        Me.SeverityLabel = New System.Windows.Forms.Label()
        Me.ProblemLabel = New System.Windows.Forms.Label()
        Me.ProblemPromptLabel = New System.Windows.Forms.Label()
        Me.FileLabel = New System.Windows.Forms.Label()
        Me.FilePromptLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionPromptLabel = New System.Windows.Forms.Label()
        Me.ButtonImages = New System.Windows.Forms.ImageList(Me.components)
        Me.CancelActionButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CodePanel = New System.Windows.Forms.Panel()
        Me.VbPromptLabel = New System.Windows.Forms.Label()
        Me.VbEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.EditProblemTypeLink = New System.Windows.Forms.LinkLabel()
        Me.ButtonPanel.SuspendLayout()
        Me.CodePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbLanguage
        '
        Me.VbLanguage.ErrorDisplayEnabled = False
        '
        'IlLinks
        '
        Me.IlLinks.ImageStream = CType(resources.GetObject("ilLinks.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IlLinks.TransparentColor = System.Drawing.Color.Transparent
        Me.IlLinks.Images.SetKeyName(0, "")
        Me.IlLinks.Images.SetKeyName(1, "")
        Me.IlLinks.Images.SetKeyName(2, "")
        Me.IlLinks.Images.SetKeyName(3, "")
        Me.IlLinks.Images.SetKeyName(4, "")
        Me.IlLinks.Images.SetKeyName(5, "")
        Me.IlLinks.Images.SetKeyName(6, "")
        Me.IlLinks.Images.SetKeyName(7, "")
        Me.IlLinks.Images.SetKeyName(8, "")
        Me.IlLinks.Images.SetKeyName(9, "")
        Me.IlLinks.Images.SetKeyName(10, "")
        Me.IlLinks.Images.SetKeyName(11, "")
        Me.IlLinks.Images.SetKeyName(12, "")
        Me.IlLinks.Images.SetKeyName(13, "")
        Me.IlLinks.Images.SetKeyName(14, "")
        Me.IlLinks.Images.SetKeyName(15, "")
        Me.IlLinks.Images.SetKeyName(16, "")
        Me.IlLinks.Images.SetKeyName(17, "")
        Me.IlLinks.Images.SetKeyName(18, "")
        Me.IlLinks.Images.SetKeyName(19, "")
        Me.IlLinks.Images.SetKeyName(20, "")
        Me.IlLinks.Images.SetKeyName(21, "")
        Me.IlLinks.Images.SetKeyName(22, "")
        Me.IlLinks.Images.SetKeyName(23, "")
        Me.IlLinks.Images.SetKeyName(24, "")
        Me.IlLinks.Images.SetKeyName(25, "")
        Me.IlLinks.Images.SetKeyName(26, "")
        Me.IlLinks.Images.SetKeyName(27, "")
        Me.IlLinks.Images.SetKeyName(28, "")
        Me.IlLinks.Images.SetKeyName(29, "")
        Me.IlLinks.Images.SetKeyName(30, "")
        Me.IlLinks.Images.SetKeyName(31, "")
        Me.IlLinks.Images.SetKeyName(32, "")
        Me.IlLinks.Images.SetKeyName(33, "")
        Me.IlLinks.Images.SetKeyName(34, "")
        Me.IlLinks.Images.SetKeyName(35, "")
        Me.IlLinks.Images.SetKeyName(36, "")
        Me.IlLinks.Images.SetKeyName(37, "")
        Me.IlLinks.Images.SetKeyName(38, "")
        Me.IlLinks.Images.SetKeyName(39, "")
        Me.IlLinks.Images.SetKeyName(40, "")
        Me.IlLinks.Images.SetKeyName(41, "")
        Me.IlLinks.Images.SetKeyName(42, "")
        Me.IlLinks.Images.SetKeyName(43, "")
        '
        'SeverityPromptLabel
        '
        Me.SeverityPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SeverityPromptLabel.Location = New System.Drawing.Point(7, 7)
        Me.SeverityPromptLabel.Name = "lblSeverityPrompt"
        Me.SeverityPromptLabel.Size = New System.Drawing.Size(64, 16)
        Me.SeverityPromptLabel.TabIndex = 1
        Me.SeverityPromptLabel.Text = "Type:"
        Me.SeverityPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SeverityLabel
        '
        Me.SeverityLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeverityLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SeverityLabel.Location = New System.Drawing.Point(84, 9)
        Me.SeverityLabel.Name = "lblSeverity"
        Me.SeverityLabel.Size = New System.Drawing.Size(542, 16)
        Me.SeverityLabel.TabIndex = 2
        Me.SeverityLabel.Text = "Reminder"
        '
        'ProblemLabel
        '
        Me.ProblemLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProblemLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProblemLabel.Location = New System.Drawing.Point(84, 33)
        Me.ProblemLabel.Name = "lblProblem"
        Me.ProblemLabel.Size = New System.Drawing.Size(550, 16)
        Me.ProblemLabel.TabIndex = 5
        Me.ProblemLabel.Text = "There is no input validation on this function parameter."
        '
        'ProblemPromptLabel
        '
        Me.ProblemPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProblemPromptLabel.Location = New System.Drawing.Point(7, 31)
        Me.ProblemPromptLabel.Name = "Label3"
        Me.ProblemPromptLabel.Size = New System.Drawing.Size(64, 16)
        Me.ProblemPromptLabel.TabIndex = 4
        Me.ProblemPromptLabel.Text = "Statement:"
        Me.ProblemPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileLabel
        '
        Me.FileLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FileLabel.Location = New System.Drawing.Point(84, 57)
        Me.FileLabel.Name = "lblFile"
        Me.FileLabel.Size = New System.Drawing.Size(542, 16)
        Me.FileLabel.TabIndex = 9
        Me.FileLabel.Text = "Comments/Remarks"
        '
        'FilePromptLabel
        '
        Me.FilePromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FilePromptLabel.Location = New System.Drawing.Point(7, 55)
        Me.FilePromptLabel.Name = "Label6"
        Me.FilePromptLabel.Size = New System.Drawing.Size(64, 16)
        Me.FilePromptLabel.TabIndex = 8
        Me.FilePromptLabel.Text = "File:"
        Me.FilePromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DescriptionLabel.Location = New System.Drawing.Point(84, 81)
        Me.DescriptionLabel.Name = "lblDescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(552, 192)
        Me.DescriptionLabel.TabIndex = 15
        Me.DescriptionLabel.Text = "You "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"may "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"need "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"more space here."
        '
        'DescriptionPromptLabel
        '
        Me.DescriptionPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DescriptionPromptLabel.Location = New System.Drawing.Point(7, 79)
        Me.DescriptionPromptLabel.Name = "Label4"
        Me.DescriptionPromptLabel.Size = New System.Drawing.Size(64, 16)
        Me.DescriptionPromptLabel.TabIndex = 14
        Me.DescriptionPromptLabel.Text = "Description:"
        Me.DescriptionPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonImages
        '
        Me.ButtonImages.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ButtonImages.Images.SetKeyName(0, "")
        Me.ButtonImages.Images.SetKeyName(1, "")
        Me.ButtonImages.Images.SetKeyName(2, "")
        Me.ButtonImages.Images.SetKeyName(3, "")
        Me.ButtonImages.Images.SetKeyName(4, "")
        Me.ButtonImages.Images.SetKeyName(5, "")
        Me.ButtonImages.Images.SetKeyName(6, "")
        Me.ButtonImages.Images.SetKeyName(7, "")
        Me.ButtonImages.Images.SetKeyName(8, "")
        Me.ButtonImages.Images.SetKeyName(9, "")
        Me.ButtonImages.Images.SetKeyName(10, "")
        Me.ButtonImages.Images.SetKeyName(11, "")
        Me.ButtonImages.Images.SetKeyName(12, "")
        Me.ButtonImages.Images.SetKeyName(13, "")
        Me.ButtonImages.Images.SetKeyName(14, "")
        Me.ButtonImages.Images.SetKeyName(15, "")
        Me.ButtonImages.Images.SetKeyName(16, "")
        Me.ButtonImages.Images.SetKeyName(17, "")
        Me.ButtonImages.Images.SetKeyName(18, "")
        Me.ButtonImages.Images.SetKeyName(19, "")
        Me.ButtonImages.Images.SetKeyName(20, "")
        Me.ButtonImages.Images.SetKeyName(21, "")
        Me.ButtonImages.Images.SetKeyName(22, "")
        Me.ButtonImages.Images.SetKeyName(23, "")
        Me.ButtonImages.Images.SetKeyName(24, "")
        Me.ButtonImages.Images.SetKeyName(25, "")
        Me.ButtonImages.Images.SetKeyName(26, "")
        Me.ButtonImages.Images.SetKeyName(27, "")
        Me.ButtonImages.Images.SetKeyName(28, "")
        Me.ButtonImages.Images.SetKeyName(29, "")
        Me.ButtonImages.Images.SetKeyName(30, "")
        Me.ButtonImages.Images.SetKeyName(31, "")
        Me.ButtonImages.Images.SetKeyName(32, "")
        Me.ButtonImages.Images.SetKeyName(33, "")
        Me.ButtonImages.Images.SetKeyName(34, "")
        Me.ButtonImages.Images.SetKeyName(35, "")
        Me.ButtonImages.Images.SetKeyName(36, "")
        Me.ButtonImages.Images.SetKeyName(37, "")
        Me.ButtonImages.Images.SetKeyName(38, "")
        Me.ButtonImages.Images.SetKeyName(39, "")
        Me.ButtonImages.Images.SetKeyName(40, "")
        Me.ButtonImages.Images.SetKeyName(41, "")
        '
        'CancelActionButton
        '
        Me.CancelActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelActionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelActionButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelActionButton.ImageIndex = 32
        Me.CancelActionButton.Location = New System.Drawing.Point(107, 3)
        Me.CancelActionButton.Name = "btnCancel"
        Me.CancelActionButton.Size = New System.Drawing.Size(56, 24)
        Me.CancelActionButton.TabIndex = 69
        Me.CancelActionButton.Text = "&Close"
        '
        'PrintButton
        '
        Me.PrintButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.ImageIndex = 33
        Me.PrintButton.Location = New System.Drawing.Point(3, 3)
        Me.PrintButton.Name = "btnPrint"
        Me.PrintButton.Size = New System.Drawing.Size(98, 24)
        Me.PrintButton.TabIndex = 68
        Me.PrintButton.Text = "Print Problem"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.PrintButton)
        Me.ButtonPanel.Controls.Add(Me.CancelActionButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 261)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(646, 39)
        Me.ButtonPanel.TabIndex = 68
        '
        'CodePanel
        '
        Me.CodePanel.Controls.Add(Me.VbPromptLabel)
        Me.CodePanel.Controls.Add(Me.VbEditor)
        Me.CodePanel.Location = New System.Drawing.Point(10, 157)
        Me.CodePanel.Name = "pnlCode"
        Me.CodePanel.Size = New System.Drawing.Size(626, 89)
        Me.CodePanel.TabIndex = 71
        '
        'VbPromptLabel
        '
        Me.VbPromptLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VbPromptLabel.Location = New System.Drawing.Point(-1, 0)
        Me.VbPromptLabel.Name = "lblVbPrompt"
        Me.VbPromptLabel.Size = New System.Drawing.Size(69, 30)
        Me.VbPromptLabel.TabIndex = 30
        Me.VbPromptLabel.Text = "Code from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VB6 Program"
        Me.VbPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VbEditor
        '
        Me.VbEditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        document1.Language = Me.VbLanguage
        document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.VbEditor.Document = document1
        Me.VbEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbEditor.LineNumberMarginVisible = True
        Me.VbEditor.LineNumberMarginWidth = 40
        Me.VbEditor.Location = New System.Drawing.Point(77, 3)
        Me.VbEditor.Name = "seVb"
        visualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.VbEditor.Renderer = visualStudio2005SyntaxEditorRenderer1
        Me.VbEditor.ScrollBarType = CType(6, ActiproSoftware.SyntaxEditor.ScrollBarType)
        Me.VbEditor.Size = New System.Drawing.Size(546, 75)
        Me.VbEditor.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.VbEditor.TabIndex = 67
        Me.VbEditor.WordWrap = CType(3, ActiproSoftware.SyntaxEditor.WordWrapType)
        '
        'EditProblemTypeLink
        '
        Me.EditProblemTypeLink.AutoSize = True
        Me.EditProblemTypeLink.Location = New System.Drawing.Point(500, 9)
        Me.EditProblemTypeLink.Name = "llEditProblemType"
        Me.EditProblemTypeLink.Size = New System.Drawing.Size(121, 13)
        Me.EditProblemTypeLink.TabIndex = 65
        Me.EditProblemTypeLink.TabStop = True
        Me.EditProblemTypeLink.Text = "Edit this problem type"
        Me.EditProblemTypeLink.Visible = False
        '
        'frmProblem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CancelActionButton
        Me.ClientSize = New System.Drawing.Size(646, 300)
        Me.Controls.Add(Me.EditProblemTypeLink)
        Me.Controls.Add(Me.CodePanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DescriptionPromptLabel)
        Me.Controls.Add(Me.FileLabel)
        Me.Controls.Add(Me.FilePromptLabel)
        Me.Controls.Add(Me.ProblemLabel)
        Me.Controls.Add(Me.ProblemPromptLabel)
        Me.Controls.Add(Me.SeverityLabel)
        Me.Controls.Add(Me.SeverityPromptLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProblem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Problem"
        Me.ButtonPanel.ResumeLayout(False)
        Me.CodePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SeverityLabel As System.Windows.Forms.Label
    Friend WithEvents ProblemPromptLabel As System.Windows.Forms.Label
    Friend WithEvents FilePromptLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionPromptLabel As System.Windows.Forms.Label
    Friend WithEvents CancelActionButton As System.Windows.Forms.Button
    Friend WithEvents ButtonImages As System.Windows.Forms.ImageList
    Friend WithEvents VbLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
End Class
