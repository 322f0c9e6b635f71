Imports System.ComponentModel

Partial Class frmNote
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNote))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document
        Dim VisualStudio2005SyntaxEditorRenderer2 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer
        Me.VbLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpLanguage = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.LinksImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.VbPromptLabel = New System.Windows.Forms.Label
        Me.FileLabel = New System.Windows.Forms.Label
        Me.NoteTypePrompt = New System.Windows.Forms.Label
        Me.FilePrompt = New System.Windows.Forms.Label
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.DescriptionPrompt = New System.Windows.Forms.Label
        Me.NoteTypeLabel = New System.Windows.Forms.Label
        Me.SeverityLabel = New System.Windows.Forms.Label
        Me.SeverityPrompt = New System.Windows.Forms.Label
        Me.CSharpPrompt = New System.Windows.Forms.Label
        Me.ToolbarImages = New System.Windows.Forms.ImageList(Me.components)
        Me.CancelButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.VbEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.CSharpEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.CodePanel = New System.Windows.Forms.Panel
        Me.EditNoteTypeLink = New System.Windows.Forms.LinkLabel
        Me.ButtonPanel.SuspendLayout()
        Me.CodePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbLanguage
        '
        Me.VbLanguage.ErrorDisplayEnabled = False
        '
        'CSharpLanguage
        '
        Me.CSharpLanguage.ErrorDisplayEnabled = False
        '
        'LinksImageList
        '
        Me.LinksImageList.ImageStream = CType(resources.GetObject("ilLinks.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LinksImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.LinksImageList.Images.SetKeyName(0, "")
        Me.LinksImageList.Images.SetKeyName(1, "")
        Me.LinksImageList.Images.SetKeyName(2, "")
        Me.LinksImageList.Images.SetKeyName(3, "")
        Me.LinksImageList.Images.SetKeyName(4, "")
        Me.LinksImageList.Images.SetKeyName(5, "")
        Me.LinksImageList.Images.SetKeyName(6, "")
        Me.LinksImageList.Images.SetKeyName(7, "")
        Me.LinksImageList.Images.SetKeyName(8, "")
        Me.LinksImageList.Images.SetKeyName(9, "")
        Me.LinksImageList.Images.SetKeyName(10, "")
        Me.LinksImageList.Images.SetKeyName(11, "")
        Me.LinksImageList.Images.SetKeyName(12, "")
        Me.LinksImageList.Images.SetKeyName(13, "")
        Me.LinksImageList.Images.SetKeyName(14, "")
        Me.LinksImageList.Images.SetKeyName(15, "")
        Me.LinksImageList.Images.SetKeyName(16, "")
        Me.LinksImageList.Images.SetKeyName(17, "")
        Me.LinksImageList.Images.SetKeyName(18, "")
        Me.LinksImageList.Images.SetKeyName(19, "")
        Me.LinksImageList.Images.SetKeyName(20, "")
        Me.LinksImageList.Images.SetKeyName(21, "")
        Me.LinksImageList.Images.SetKeyName(22, "")
        Me.LinksImageList.Images.SetKeyName(23, "")
        Me.LinksImageList.Images.SetKeyName(24, "")
        Me.LinksImageList.Images.SetKeyName(25, "")
        Me.LinksImageList.Images.SetKeyName(26, "")
        Me.LinksImageList.Images.SetKeyName(27, "")
        Me.LinksImageList.Images.SetKeyName(28, "")
        Me.LinksImageList.Images.SetKeyName(29, "")
        Me.LinksImageList.Images.SetKeyName(30, "")
        Me.LinksImageList.Images.SetKeyName(31, "")
        Me.LinksImageList.Images.SetKeyName(32, "")
        Me.LinksImageList.Images.SetKeyName(33, "")
        Me.LinksImageList.Images.SetKeyName(34, "")
        Me.LinksImageList.Images.SetKeyName(35, "")
        Me.LinksImageList.Images.SetKeyName(36, "")
        Me.LinksImageList.Images.SetKeyName(37, "")
        Me.LinksImageList.Images.SetKeyName(38, "")
        Me.LinksImageList.Images.SetKeyName(39, "")
        Me.LinksImageList.Images.SetKeyName(40, "")
        Me.LinksImageList.Images.SetKeyName(41, "")
        Me.LinksImageList.Images.SetKeyName(42, "")
        Me.LinksImageList.Images.SetKeyName(43, "")
        Me.LinksImageList.Images.SetKeyName(44, "")
        Me.LinksImageList.Images.SetKeyName(45, "")
        '
        'VbPromptLabel
        '
        Me.VbPromptLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbPromptLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VbPromptLabel.Location = New System.Drawing.Point(0, 0)
        Me.VbPromptLabel.Name = "lblVbPrompt"
        Me.VbPromptLabel.Size = New System.Drawing.Size(69, 30)
        Me.VbPromptLabel.TabIndex = 30
        Me.VbPromptLabel.Text = "VB/VB6"
        Me.VbPromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileLabel
        '
        Me.FileLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FileLabel.Location = New System.Drawing.Point(76, 56)
        Me.FileLabel.Name = "lblFile"
        Me.FileLabel.Size = New System.Drawing.Size(613, 16)
        Me.FileLabel.TabIndex = 29
        Me.FileLabel.Text = "lblFile"
        '
        'NoteTypePrompt
        '
        Me.NoteTypePrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NoteTypePrompt.Location = New System.Drawing.Point(4, 30)
        Me.NoteTypePrompt.Name = "Label3"
        Me.NoteTypePrompt.Size = New System.Drawing.Size(64, 16)
        Me.NoteTypePrompt.TabIndex = 26
        Me.NoteTypePrompt.Text = "Description:"
        Me.NoteTypePrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilePrompt
        '
        Me.FilePrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FilePrompt.Location = New System.Drawing.Point(4, 54)
        Me.FilePrompt.Name = "Label6"
        Me.FilePrompt.Size = New System.Drawing.Size(64, 16)
        Me.FilePrompt.TabIndex = 28
        Me.FilePrompt.Text = "File:"
        Me.FilePrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DescriptionLabel.Location = New System.Drawing.Point(76, 80)
        Me.DescriptionLabel.Name = "lblDescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(600, 93)
        Me.DescriptionLabel.TabIndex = 35
        Me.DescriptionLabel.Text = resources.GetString("lblDescription.Text")
        '
        'DescriptionPrompt
        '
        Me.DescriptionPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DescriptionPrompt.Location = New System.Drawing.Point(4, 78)
        Me.DescriptionPrompt.Name = "Label4"
        Me.DescriptionPrompt.Size = New System.Drawing.Size(64, 16)
        Me.DescriptionPrompt.TabIndex = 34
        Me.DescriptionPrompt.Text = "Note Type:"
        Me.DescriptionPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteTypeLabel
        '
        Me.NoteTypeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTypeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NoteTypeLabel.Location = New System.Drawing.Point(76, 33)
        Me.NoteTypeLabel.Name = "lblNoteType"
        Me.NoteTypeLabel.Size = New System.Drawing.Size(633, 16)
        Me.NoteTypeLabel.TabIndex = 27
        Me.NoteTypeLabel.Text = "lblSeverity"
        '
        'SeverityLabel
        '
        Me.SeverityLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeverityLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SeverityLabel.Location = New System.Drawing.Point(76, 9)
        Me.SeverityLabel.Name = "lblSeverity"
        Me.SeverityLabel.Size = New System.Drawing.Size(621, 16)
        Me.SeverityLabel.TabIndex = 25
        Me.SeverityLabel.Text = "lblSeverityPrompt"
        '
        'SeverityPrompt
        '
        Me.SeverityPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SeverityPrompt.Location = New System.Drawing.Point(4, 6)
        Me.SeverityPrompt.Name = "lblSeverityPrompt"
        Me.SeverityPrompt.Size = New System.Drawing.Size(64, 16)
        Me.SeverityPrompt.TabIndex = 24
        Me.SeverityPrompt.Text = "Severity:"
        Me.SeverityPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CSharpPrompt
        '
        Me.CSharpPrompt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CSharpPrompt.Location = New System.Drawing.Point(0, 86)
        Me.CSharpPrompt.Name = "lblCSharpPrompt"
        Me.CSharpPrompt.Size = New System.Drawing.Size(64, 30)
        Me.CSharpPrompt.TabIndex = 38
        Me.CSharpPrompt.Text = "C#:"
        Me.CSharpPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolbarImages
        '
        Me.ToolbarImages.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolbarImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ToolbarImages.Images.SetKeyName(0, "")
        Me.ToolbarImages.Images.SetKeyName(1, "")
        Me.ToolbarImages.Images.SetKeyName(2, "")
        Me.ToolbarImages.Images.SetKeyName(3, "")
        Me.ToolbarImages.Images.SetKeyName(4, "")
        Me.ToolbarImages.Images.SetKeyName(5, "")
        Me.ToolbarImages.Images.SetKeyName(6, "")
        Me.ToolbarImages.Images.SetKeyName(7, "")
        Me.ToolbarImages.Images.SetKeyName(8, "")
        Me.ToolbarImages.Images.SetKeyName(9, "")
        Me.ToolbarImages.Images.SetKeyName(10, "")
        Me.ToolbarImages.Images.SetKeyName(11, "")
        Me.ToolbarImages.Images.SetKeyName(12, "")
        Me.ToolbarImages.Images.SetKeyName(13, "")
        Me.ToolbarImages.Images.SetKeyName(14, "")
        Me.ToolbarImages.Images.SetKeyName(15, "")
        Me.ToolbarImages.Images.SetKeyName(16, "")
        Me.ToolbarImages.Images.SetKeyName(17, "")
        Me.ToolbarImages.Images.SetKeyName(18, "")
        Me.ToolbarImages.Images.SetKeyName(19, "")
        Me.ToolbarImages.Images.SetKeyName(20, "")
        Me.ToolbarImages.Images.SetKeyName(21, "")
        Me.ToolbarImages.Images.SetKeyName(22, "")
        Me.ToolbarImages.Images.SetKeyName(23, "")
        Me.ToolbarImages.Images.SetKeyName(24, "")
        Me.ToolbarImages.Images.SetKeyName(25, "")
        Me.ToolbarImages.Images.SetKeyName(26, "")
        Me.ToolbarImages.Images.SetKeyName(27, "")
        Me.ToolbarImages.Images.SetKeyName(28, "")
        Me.ToolbarImages.Images.SetKeyName(29, "")
        Me.ToolbarImages.Images.SetKeyName(30, "")
        Me.ToolbarImages.Images.SetKeyName(31, "")
        Me.ToolbarImages.Images.SetKeyName(32, "")
        Me.ToolbarImages.Images.SetKeyName(33, "")
        Me.ToolbarImages.Images.SetKeyName(34, "")
        Me.ToolbarImages.Images.SetKeyName(35, "")
        Me.ToolbarImages.Images.SetKeyName(36, "")
        Me.ToolbarImages.Images.SetKeyName(37, "")
        Me.ToolbarImages.Images.SetKeyName(38, "")
        Me.ToolbarImages.Images.SetKeyName(39, "")
        Me.ToolbarImages.Images.SetKeyName(40, "")
        Me.ToolbarImages.Images.SetKeyName(41, "")
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.ImageIndex = 32
        Me.CancelButton.Location = New System.Drawing.Point(110, 3)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(59, 24)
        Me.CancelButton.TabIndex = 90
        Me.CancelButton.Text = "Close"
        '
        'PrintButton
        '
        Me.PrintButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.ImageIndex = 33
        Me.PrintButton.Location = New System.Drawing.Point(3, 3)
        Me.PrintButton.Name = "btnPrint"
        Me.PrintButton.Size = New System.Drawing.Size(101, 24)
        Me.PrintButton.TabIndex = 69
        Me.PrintButton.Text = "Print Preview"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.PrintButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 326)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(709, 39)
        Me.ButtonPanel.TabIndex = 66
        '
        'VbEditor
        '
        Me.VbEditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document1.Language = Me.VbLanguage
        Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.VbEditor.Document = Document1
        Me.VbEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbEditor.LineNumberMarginVisible = True
        Me.VbEditor.LineNumberMarginWidth = 40
        Me.VbEditor.Location = New System.Drawing.Point(72, 0)
        Me.VbEditor.Name = "seVb"
        VisualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.VbEditor.Renderer = VisualStudio2005SyntaxEditorRenderer1
        Me.VbEditor.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.Both
        Me.VbEditor.Size = New System.Drawing.Size(593, 75)
        Me.VbEditor.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.VbEditor.TabIndex = 67
        Me.VbEditor.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'CSharpEditor
        '
        Me.CSharpEditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document2.Language = Me.CSharpLanguage
        Document2.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.CSharpEditor.Document = Document2
        Me.CSharpEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSharpEditor.LineNumberMarginVisible = True
        Me.CSharpEditor.LineNumberMarginWidth = 40
        Me.CSharpEditor.Location = New System.Drawing.Point(72, 81)
        Me.CSharpEditor.Name = "seCSharp"
        VisualStudio2005SyntaxEditorRenderer2.ResetAllPropertiesOnSystemColorChange = False
        Me.CSharpEditor.Renderer = VisualStudio2005SyntaxEditorRenderer2
        Me.CSharpEditor.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.Both
        Me.CSharpEditor.Size = New System.Drawing.Size(593, 75)
        Me.CSharpEditor.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.CSharpEditor.TabIndex = 68
        Me.CSharpEditor.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'CodePanel
        '
        Me.CodePanel.Controls.Add(Me.CSharpEditor)
        Me.CodePanel.Controls.Add(Me.VbPromptLabel)
        Me.CodePanel.Controls.Add(Me.VbEditor)
        Me.CodePanel.Controls.Add(Me.CSharpPrompt)
        Me.CodePanel.Location = New System.Drawing.Point(7, 145)
        Me.CodePanel.Name = "pnlCode"
        Me.CodePanel.Size = New System.Drawing.Size(674, 165)
        Me.CodePanel.TabIndex = 70
        '
        'EditNoteTypeLink
        '
        Me.EditNoteTypeLink.AutoSize = True
        Me.EditNoteTypeLink.Location = New System.Drawing.Point(576, 12)
        Me.EditNoteTypeLink.Name = "llEditNoteType"
        Me.EditNoteTypeLink.Size = New System.Drawing.Size(106, 13)
        Me.EditNoteTypeLink.TabIndex = 73
        Me.EditNoteTypeLink.TabStop = True
        Me.EditNoteTypeLink.Text = "Edit This Note Type"
        Me.EditNoteTypeLink.Visible = False
        '
        'frmNote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(709, 365)
        Me.Controls.Add(Me.EditNoteTypeLink)
        Me.Controls.Add(Me.CodePanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.NoteTypePrompt)
        Me.Controls.Add(Me.FilePrompt)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DescriptionPrompt)
        Me.Controls.Add(Me.NoteTypeLabel)
        Me.Controls.Add(Me.SeverityLabel)
        Me.Controls.Add(Me.SeverityPrompt)
        Me.Controls.Add(Me.FileLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Developer's Note"
        Me.ButtonPanel.ResumeLayout(False)
        Me.CodePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LinksImageList As System.Windows.Forms.ImageList
    Friend WithEvents VbPromptLabel As System.Windows.Forms.Label
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents NoteTypePrompt As System.Windows.Forms.Label
    Friend WithEvents FilePrompt As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionPrompt As System.Windows.Forms.Label
    Friend WithEvents SeverityLabel As System.Windows.Forms.Label
    Friend WithEvents SeverityPrompt As System.Windows.Forms.Label
    Friend WithEvents NoteTypeLabel As System.Windows.Forms.Label
    Friend WithEvents CSharpPrompt As System.Windows.Forms.Label
    Friend WithEvents NoteTitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitlePrompt As System.Windows.Forms.Label
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ToolbarImages As System.Windows.Forms.ImageList
    Friend WithEvents VbLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents VbEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents CSharpEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents CodePanel As System.Windows.Forms.Panel
    Friend WithEvents EditNoteTypeLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
End Class
