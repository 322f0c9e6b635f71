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
    Friend WithEvents LinkImages As System.Windows.Forms.ImageList

    Friend WithEvents SeverityPromptLabel As System.Windows.Forms.Label
    Friend WithEvents lblSeverity As System.Windows.Forms.Label
    Friend WithEvents ProblemLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ToolImageList As System.Windows.Forms.ImageList
    Friend WithEvents CodePanel As System.Windows.Forms.Panel
    Friend WithEvents VbPromptLabel As System.Windows.Forms.Label
    Friend WithEvents VbEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents EditProblemTypeLink As System.Windows.Forms.LinkLabel
    Friend WithEvents VbSyntaxLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProblem))
        Dim newDoc As New ActiproSoftware.SyntaxEditor.Document
        Dim renderer As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Me.VbSyntaxLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.LinkImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SeverityPromptLabel = New System.Windows.Forms.Label
        Me.lblSeverity = New System.Windows.Forms.Label
        Me.ProblemLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FileLabel = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CancelButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.CodePanel = New System.Windows.Forms.Panel
        Me.VbPromptLabel = New System.Windows.Forms.Label
        Me.VbEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.EditProblemTypeLink = New System.Windows.Forms.LinkLabel
        Me.ButtonPanel.SuspendLayout()
        Me.CodePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbSyntaxLanguage
        '
        Me.VbSyntaxLanguage.ErrorDisplayEnabled = False
        '
        'LinkImages
        '
        Me.LinkImages.ImageStream = CType(resources.GetObject("ilLinks.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LinkImages.TransparentColor = System.Drawing.Color.Transparent
        Me.LinkImages.Images.SetKeyName(0, "")
        Me.LinkImages.Images.SetKeyName(1, "")
        Me.LinkImages.Images.SetKeyName(2, "")
        Me.LinkImages.Images.SetKeyName(3, "")
        Me.LinkImages.Images.SetKeyName(4, "")
        Me.LinkImages.Images.SetKeyName(5, "")
        Me.LinkImages.Images.SetKeyName(6, "")
        Me.LinkImages.Images.SetKeyName(7, "")
        Me.LinkImages.Images.SetKeyName(8, "")
        Me.LinkImages.Images.SetKeyName(9, "")
        Me.LinkImages.Images.SetKeyName(10, "")
        Me.LinkImages.Images.SetKeyName(11, "")
        Me.LinkImages.Images.SetKeyName(12, "")
        Me.LinkImages.Images.SetKeyName(13, "")
        Me.LinkImages.Images.SetKeyName(14, "")
        Me.LinkImages.Images.SetKeyName(15, "")
        Me.LinkImages.Images.SetKeyName(16, "")
        Me.LinkImages.Images.SetKeyName(17, "")
        Me.LinkImages.Images.SetKeyName(18, "")
        Me.LinkImages.Images.SetKeyName(19, "")
        Me.LinkImages.Images.SetKeyName(20, "")
        Me.LinkImages.Images.SetKeyName(21, "")
        Me.LinkImages.Images.SetKeyName(22, "")
        Me.LinkImages.Images.SetKeyName(23, "")
        Me.LinkImages.Images.SetKeyName(24, "")
        Me.LinkImages.Images.SetKeyName(25, "")
        Me.LinkImages.Images.SetKeyName(26, "")
        Me.LinkImages.Images.SetKeyName(27, "")
        Me.LinkImages.Images.SetKeyName(28, "")
        Me.LinkImages.Images.SetKeyName(29, "")
        Me.LinkImages.Images.SetKeyName(30, "")
        Me.LinkImages.Images.SetKeyName(31, "")
        Me.LinkImages.Images.SetKeyName(32, "")
        Me.LinkImages.Images.SetKeyName(33, "")
        Me.LinkImages.Images.SetKeyName(34, "")
        Me.LinkImages.Images.SetKeyName(35, "")
        Me.LinkImages.Images.SetKeyName(36, "")
        Me.LinkImages.Images.SetKeyName(37, "")
        Me.LinkImages.Images.SetKeyName(38, "")
        Me.LinkImages.Images.SetKeyName(39, "")
        Me.LinkImages.Images.SetKeyName(40, "")
        Me.LinkImages.Images.SetKeyName(41, "")
        Me.LinkImages.Images.SetKeyName(42, "")
        Me.LinkImages.Images.SetKeyName(43, "")
        '
        'SeverityPromptLabel
        '
        Me.SeverityPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SeverityPromptLabel.Location = New System.Drawing.Point(7, 7)
        Me.SeverityPromptLabel.Name = "lblSeverityPrompt"
        Me.SeverityPromptLabel.Size = New System.Drawing.Size(64, 16)
        Me.SeverityPromptLabel.TabIndex = 1
        Me.SeverityPromptLabel.Text = "Severity"
        Me.SeverityPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeverity
        '
        Me.lblSeverity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeverity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSeverity.Location = New System.Drawing.Point(84, 9)
        Me.lblSeverity.Name = "lblSeverity"
        Me.lblSeverity.Size = New System.Drawing.Size(542, 16)
        Me.lblSeverity.TabIndex = 2
        Me.lblSeverity.Text = "Medium"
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
        Me.ProblemLabel.Text = "12. 34. 56. 78"
        '
        'Label3
        '
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(7, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Problem"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.FileLabel.Text = "main.prg"
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(7, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "File"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DescriptionLabel.Location = New System.Drawing.Point(84, 81)
        Me.DescriptionLabel.Name = "lblDescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(552, 192)
        Me.DescriptionLabel.TabIndex = 15
        Me.DescriptionLabel.Text = resources.GetString("lblDescription.Text")
        '
        'Label4
        '
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(7, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Description"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolImageList
        '
        Me.ToolImageList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ToolImageList.Images.SetKeyName(0, "")
        Me.ToolImageList.Images.SetKeyName(1, "")
        Me.ToolImageList.Images.SetKeyName(2, "")
        Me.ToolImageList.Images.SetKeyName(3, "")
        Me.ToolImageList.Images.SetKeyName(4, "")
        Me.ToolImageList.Images.SetKeyName(5, "")
        Me.ToolImageList.Images.SetKeyName(6, "")
        Me.ToolImageList.Images.SetKeyName(7, "")
        Me.ToolImageList.Images.SetKeyName(8, "")
        Me.ToolImageList.Images.SetKeyName(9, "")
        Me.ToolImageList.Images.SetKeyName(10, "")
        Me.ToolImageList.Images.SetKeyName(11, "")
        Me.ToolImageList.Images.SetKeyName(12, "")
        Me.ToolImageList.Images.SetKeyName(13, "")
        Me.ToolImageList.Images.SetKeyName(14, "")
        Me.ToolImageList.Images.SetKeyName(15, "")
        Me.ToolImageList.Images.SetKeyName(16, "")
        Me.ToolImageList.Images.SetKeyName(17, "")
        Me.ToolImageList.Images.SetKeyName(18, "")
        Me.ToolImageList.Images.SetKeyName(19, "")
        Me.ToolImageList.Images.SetKeyName(20, "")
        Me.ToolImageList.Images.SetKeyName(21, "")
        Me.ToolImageList.Images.SetKeyName(22, "")
        Me.ToolImageList.Images.SetKeyName(23, "")
        Me.ToolImageList.Images.SetKeyName(24, "")
        Me.ToolImageList.Images.SetKeyName(25, "")
        Me.ToolImageList.Images.SetKeyName(26, "")
        Me.ToolImageList.Images.SetKeyName(27, "")
        Me.ToolImageList.Images.SetKeyName(28, "")
        Me.ToolImageList.Images.SetKeyName(29, "")
        Me.ToolImageList.Images.SetKeyName(30, "")
        Me.ToolImageList.Images.SetKeyName(31, "")
        Me.ToolImageList.Images.SetKeyName(32, "")
        Me.ToolImageList.Images.SetKeyName(33, "")
        Me.ToolImageList.Images.SetKeyName(34, "")
        Me.ToolImageList.Images.SetKeyName(35, "")
        Me.ToolImageList.Images.SetKeyName(36, "")
        Me.ToolImageList.Images.SetKeyName(37, "")
        Me.ToolImageList.Images.SetKeyName(38, "")
        Me.ToolImageList.Images.SetKeyName(39, "")
        Me.ToolImageList.Images.SetKeyName(40, "")
        Me.ToolImageList.Images.SetKeyName(41, "")
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.ImageIndex = 32
        Me.CancelButton.Location = New System.Drawing.Point(107, 3)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(56, 24)
        Me.CancelButton.TabIndex = 69
        Me.CancelButton.Text = "Close"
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
        Me.PrintButton.Text = "Print Details..."
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.PrintButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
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
        Me.VbPromptLabel.Text = "FLAGGED CODE"
        Me.VbPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VbEditor
        '
        Me.VbEditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        newDoc.Language = Me.VbSyntaxLanguage
        newDoc.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.VbEditor.Document = newDoc
        Me.VbEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbEditor.LineNumberMarginVisible = True
        Me.VbEditor.LineNumberMarginWidth = 40
        Me.VbEditor.Location = New System.Drawing.Point(77, 3)
        Me.VbEditor.Name = "seVb"
        '
        '
        '
        renderer.ResetAllPropertiesOnSystemColorChange = False
        Me.VbEditor.Renderer = renderer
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
        Me.EditProblemTypeLink.Text = "Edit This Problem Type"
        Me.EditProblemTypeLink.Visible = False
        '
        'frmProblem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(646, 300)
        Me.Controls.Add(Me.EditProblemTypeLink)
        Me.Controls.Add(Me.CodePanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FileLabel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ProblemLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSeverity)
        Me.Controls.Add(Me.SeverityPromptLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProblem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Problem Details"
        Me.ButtonPanel.ResumeLayout(False)
        Me.CodePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
