<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSnippetConverter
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
        Me.components = New System.ComponentModel.Container
        Dim seVb_Document1 As ActiproSoftware.SyntaxEditor.Document
        Dim seCSharp_Document1 As ActiproSoftware.SyntaxEditor.Document
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSnippetConverter))
        seVb_Document1 = New ActiproSoftware.SyntaxEditor.Document
        seCSharp_Document1 = New ActiproSoftware.SyntaxEditor.Document
        Me.VbLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpLanguage = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.StatusStripBar = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.ConvertButton = New System.Windows.Forms.ToolStripButton
        Me.ToolbarSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.FileDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.OpenFileItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClipboardDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.CopyItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClipboardSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ScriptTypeLabel = New System.Windows.Forms.ToolStripLabel
        Me.ScriptTypeBox = New System.Windows.Forms.ToolStripComboBox
        Me.ScriptTypeSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.VersionLabel = New System.Windows.Forms.ToolStripLabel
        Me.VersionBox = New System.Windows.Forms.ToolStripComboBox
        Me.DebugSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ConversionOptionsButton = New System.Windows.Forms.ToolStripButton
        Me.DebugButton = New System.Windows.Forms.ToolStripButton
        Me.MainSplitter = New System.Windows.Forms.SplitContainer
        Me.VbEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.CSharpEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.StatusStripBar.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.MainMenu.SuspendLayout()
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
        'StatusStripBar
        '
        Me.StatusStripBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStripBar.Location = New System.Drawing.Point(0, 537)
        Me.StatusStripBar.Name = "StatusStrip1"
        Me.StatusStripBar.Size = New System.Drawing.Size(882, 22)
        Me.StatusStripBar.TabIndex = 0
        Me.StatusStripBar.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "ToolStripStatusLabel1"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Ready"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertButton, Me.ToolbarSeparator, Me.FileDropDownButton, Me.ClipboardDropDownButton, Me.ClipboardSeparator, Me.ScriptTypeLabel, Me.ScriptTypeBox, Me.ScriptTypeSeparator, Me.VersionLabel, Me.VersionBox, Me.DebugSeparator, Me.ConversionOptionsButton, Me.DebugButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.Size = New System.Drawing.Size(882, 25)
        Me.MainToolStrip.TabIndex = 1
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'ConvertButton
        '
        Me.ConvertButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ConvertButton.Image = CType(resources.GetObject("btnConvert.Image"), System.Drawing.Image)
        Me.ConvertButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConvertButton.Name = "btnConvert"
        Me.ConvertButton.Size = New System.Drawing.Size(97, 22)
        Me.ConvertButton.Text = "Do Conversion"
        '
        'ToolbarSeparator
        '
        Me.ToolbarSeparator.Name = "ToolStripSeparator1"
        Me.ToolbarSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'FileDropDownButton
        '
        Me.FileDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FileDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileItem, Me.PasteItem})
        Me.FileDropDownButton.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.FileDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileDropDownButton.Name = "ToolStripDropDownButton1"
        Me.FileDropDownButton.Size = New System.Drawing.Size(56, 22)
        Me.FileDropDownButton.Text = "VB Script"
        '
        'OpenFileItem
        '
        Me.OpenFileItem.Image = ImageResources.file
        Me.OpenFileItem.Name = "FileToolStripMenuItem"
        Me.OpenFileItem.Size = New System.Drawing.Size(184, 22)
        Me.OpenFileItem.Text = "From file"
        '
        'PasteItem
        '
        Me.PasteItem.Image = ImageResources.paste0
        Me.PasteItem.Name = "ClipboardToolStripMenuItem"
        Me.PasteItem.Size = New System.Drawing.Size(184, 22)
        Me.PasteItem.Text = "From Clipboard"
        '
        'ClipboardDropDownButton
        '
        Me.ClipboardDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ClipboardDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyItem, Me.SaveItem})
        Me.ClipboardDropDownButton.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ClipboardDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClipboardDropDownButton.Name = "ToolStripDropDownButton2"
        Me.ClipboardDropDownButton.Size = New System.Drawing.Size(35, 22)
        Me.ClipboardDropDownButton.Text = "Code"
        '
        'CopyItem
        '
        Me.CopyItem.Image = ImageResources.copy
        Me.CopyItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyItem.Size = New System.Drawing.Size(169, 22)
        Me.CopyItem.Text = "Copy to clipboard"
        '
        'SaveItem
        '
        Me.SaveItem.Image = ImageResources.file
        Me.SaveItem.Name = "SaveToFileToolStripMenuItem"
        Me.SaveItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveItem.Text = "Save to file"
        '
        'ClipboardSeparator
        '
        Me.ClipboardSeparator.Name = "ToolStripSeparator2"
        Me.ClipboardSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ScriptTypeLabel
        '
        Me.ScriptTypeLabel.Name = "ToolStripLabel1"
        Me.ScriptTypeLabel.Size = New System.Drawing.Size(40, 22)
        Me.ScriptTypeLabel.Text = "Options"
        '
        'ScriptTypeBox
        '
        Me.ScriptTypeBox.Items.AddRange(New Object() {"VB Script", "ASPX script"})
        Me.ScriptTypeBox.Name = "cboScriptType"
        Me.ScriptTypeBox.Size = New System.Drawing.Size(75, 25)
        Me.ScriptTypeBox.Text = "VB Script"
        '
        'ScriptTypeSeparator
        '
        Me.ScriptTypeSeparator.Name = "ToolStripSeparator4"
        Me.ScriptTypeSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'VersionLabel
        '
        Me.VersionLabel.Name = "ToolStripLabel2"
        Me.VersionLabel.Size = New System.Drawing.Size(49, 22)
        Me.VersionLabel.Text = "Target"
        '
        'VersionBox
        '
        Me.VersionBox.Name = "cboVersion"
        Me.VersionBox.Size = New System.Drawing.Size(75, 25)
        Me.VersionBox.Text = ""
        '
        'DebugSeparator
        '
        Me.DebugSeparator.Name = "ToolStripSeparator3"
        Me.DebugSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ConversionOptionsButton
        '
        Me.ConversionOptionsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ConversionOptionsButton.Image = CType(resources.GetObject("btnConversionOptions.Image"), System.Drawing.Image)
        Me.ConversionOptionsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConversionOptionsButton.Name = "btnConversionOptions"
        Me.ConversionOptionsButton.Size = New System.Drawing.Size(116, 22)
        Me.ConversionOptionsButton.Text = "Options"
        '
        'DebugButton
        '
        Me.DebugButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DebugButton.Image = CType(resources.GetObject("btnDebug.Image"), System.Drawing.Image)
        Me.DebugButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DebugButton.Name = "btnDebug"
        Me.DebugButton.Size = New System.Drawing.Size(109, 22)
        Me.DebugButton.Text = "Compile And Run"
        Me.DebugButton.Visible = False
        '
        'MainSplitter
        '
        Me.MainSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitter.Location = New System.Drawing.Point(0, 25)
        Me.MainSplitter.Name = "SplitContainer1"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.VbEditor)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.CSharpEditor)
        Me.MainSplitter.Size = New System.Drawing.Size(882, 512)
        Me.MainSplitter.SplitterDistance = 428
        Me.MainSplitter.TabIndex = 2
        '
        'VbEditor
        '
        Me.VbEditor.AllowDrop = True
        Me.VbEditor.Dock = System.Windows.Forms.DockStyle.Fill
        seVb_Document1.Language = Me.VbLanguage
        seVb_Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Manual
        seVb_Document1.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.VbEditor.Document = seVb_Document1
        Me.VbEditor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.VbEditor.IndicatorMarginVisible = False
        Me.VbEditor.LineNumberMarginVisible = True
        Me.VbEditor.Location = New System.Drawing.Point(0, 0)
        Me.VbEditor.Name = "seVb"
        Me.VbEditor.Size = New System.Drawing.Size(428, 512)
        Me.VbEditor.TabIndex = 2
        '
        'CSharpEditor
        '
        Me.CSharpEditor.Dock = System.Windows.Forms.DockStyle.Fill
        seCSharp_Document1.Language = Me.CSharpLanguage
        seCSharp_Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Manual
        Me.CSharpEditor.Document = seCSharp_Document1
        Me.CSharpEditor.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CSharpEditor.IndicatorMarginVisible = False
        Me.CSharpEditor.LineNumberMarginVisible = True
        Me.CSharpEditor.Location = New System.Drawing.Point(0, 0)
        Me.CSharpEditor.Name = "seCSharp"
        Me.CSharpEditor.Size = New System.Drawing.Size(450, 512)
        Me.CSharpEditor.TabIndex = 3
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.Size = New System.Drawing.Size(596, 24)
        Me.MainMenu.TabIndex = 3
        Me.MainMenu.Text = "MenuStrip1"
        Me.MainMenu.Visible = False
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertMenu})
        Me.FileMenu.Name = "FileToolStripMenuItem1"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "File"
        '
        'ConvertMenu
        '
        Me.ConvertMenu.Name = "ConvertToolStripMenuItem"
        Me.ConvertMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ConvertMenu.Size = New System.Drawing.Size(156, 22)
        Me.ConvertMenu.Text = "Convert"
        '
        'OpenDialog
        '
        Me.OpenDialog.DefaultExt = "*.vb"
        Me.OpenDialog.Filter = "*.vb|*.vb"
        Me.OpenDialog.Title = "Select file to open"
        '
        'SaveDialog
        '
        Me.SaveDialog.Filter = "*.cs|*.cs"
        Me.SaveDialog.Title = "Save file to"
        '
        'frmSnippetConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 559)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.StatusStripBar)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSnippetConverter"
        Me.Text = "VB To CS Snippet Conversion (www.codeconverter.example)"
        Me.StatusStripBar.ResumeLayout(False)
        Me.StatusStripBar.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        Me.MainSplitter.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStripBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ConvertButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolbarSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpenFileItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClipboardDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CopyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClipboardSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VbLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents VbEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents CSharpEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScriptTypeBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ScriptTypeSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScriptTypeLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ConversionOptionsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents VersionLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents VersionBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents DebugSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DebugButton As System.Windows.Forms.ToolStripButton

End Class
