<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompilerErrorsForType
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
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim Document3 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompilerErrorsForType))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusPanel = New System.Windows.Forms.Panel()
        Me.UrlLink = New System.Windows.Forms.LinkLabel()
        Me.ProjectTitleLabel = New System.Windows.Forms.Label()
        Me.SeverityLabel = New System.Windows.Forms.Label()
        Me.EditErrorTypeLink = New System.Windows.Forms.LinkLabel()
        Me.CSharpErrorMessageLabel = New System.Windows.Forms.Label()
        Me.ErrorTypeCaption = New System.Windows.Forms.Label()
        Me.FileCaption = New System.Windows.Forms.Label()
        Me.ErrorTypeIdLabel = New System.Windows.Forms.Label()
        Me.CSharpErrorCodeLabel = New System.Windows.Forms.Label()
        Me.ProjectNameCaption = New System.Windows.Forms.Label()
        Me.MessageCaption = New System.Windows.Forms.Label()
        Me.WarningLevelLabel = New System.Windows.Forms.Label()
        Me.SourceCaption = New System.Windows.Forms.Label()
        Me.ErrorsListView = New ReportListView.ReportListView()
        Me.ProjectColumn = New System.Windows.Forms.ColumnHeader()
        Me.IdColumn = New System.Windows.Forms.ColumnHeader()
        Me.SeverityColumn = New System.Windows.Forms.ColumnHeader()
        Me.FileColumn = New System.Windows.Forms.ColumnHeader()
        Me.LineColumn = New System.Windows.Forms.ColumnHeader()
        Me.CodeColumn = New System.Windows.Forms.ColumnHeader()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.VbCaption = New System.Windows.Forms.Label()
        Me.ProjectCaption = New System.Windows.Forms.Label()
        Me.CSharpAfterEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.ProjectLink = New System.Windows.Forms.LinkLabel()
        Me.CSharpBeforeEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.AfterCaption = New System.Windows.Forms.Label()
        Me.BeforeCaption = New System.Windows.Forms.Label()
        Me.VbEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.VbSyntaxLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me.components)
        Me.CSharpSyntaxLanguage = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me.components)
        Me.StatusStrip.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 569)
        Me.StatusStrip.Name = "StatusStrip1"
        Me.StatusStrip.Size = New System.Drawing.Size(1064, 22)
        Me.StatusStrip.TabIndex = 1
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "ToolStripStatusLabel1"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Count:"
        '
        'StatusPanel
        '
        Me.StatusPanel.Controls.Add(Me.UrlLink)
        Me.StatusPanel.Controls.Add(Me.ProjectTitleLabel)
        Me.StatusPanel.Controls.Add(Me.SeverityLabel)
        Me.StatusPanel.Controls.Add(Me.EditErrorTypeLink)
        Me.StatusPanel.Controls.Add(Me.CSharpErrorMessageLabel)
        Me.StatusPanel.Controls.Add(Me.ErrorTypeCaption)
        Me.StatusPanel.Controls.Add(Me.FileCaption)
        Me.StatusPanel.Controls.Add(Me.ErrorTypeIdLabel)
        Me.StatusPanel.Controls.Add(Me.CSharpErrorCodeLabel)
        Me.StatusPanel.Controls.Add(Me.ProjectNameCaption)
        Me.StatusPanel.Controls.Add(Me.MessageCaption)
        Me.StatusPanel.Controls.Add(Me.WarningLevelLabel)
        Me.StatusPanel.Controls.Add(Me.SourceCaption)
        Me.StatusPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusPanel.Location = New System.Drawing.Point(0, 0)
        Me.StatusPanel.Name = "Panel1"
        Me.StatusPanel.Size = New System.Drawing.Size(1064, 91)
        Me.StatusPanel.TabIndex = 5
        '
        'UrlLink
        '
        Me.UrlLink.AutoSize = True
        Me.UrlLink.Location = New System.Drawing.Point(351, 28)
        Me.UrlLink.Name = "llUrl"
        Me.UrlLink.Size = New System.Drawing.Size(29, 13)
        Me.UrlLink.TabIndex = 77
        Me.UrlLink.TabStop = True
        Me.UrlLink.Text = "url"
        '
        'ProjectTitleLabel
        '
        Me.ProjectTitleLabel.AutoSize = True
        Me.ProjectTitleLabel.Location = New System.Drawing.Point(12, 28)
        Me.ProjectTitleLabel.Name = "Label2"
        Me.ProjectTitleLabel.Size = New System.Drawing.Size(48, 13)
        Me.ProjectTitleLabel.TabIndex = 75
        Me.ProjectTitleLabel.Text = "Project:"
        '
        'SeverityLabel
        '
        Me.SeverityLabel.AutoSize = True
        Me.SeverityLabel.ForeColor = System.Drawing.Color.Navy
        Me.SeverityLabel.Location = New System.Drawing.Point(131, 28)
        Me.SeverityLabel.Name = "lblSeverity"
        Me.SeverityLabel.Size = New System.Drawing.Size(43, 13)
        Me.SeverityLabel.TabIndex = 76
        Me.SeverityLabel.Text = "Severity"
        '
        'EditErrorTypeLink
        '
        Me.EditErrorTypeLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditErrorTypeLink.AutoSize = True
        Me.EditErrorTypeLink.Location = New System.Drawing.Point(904, 9)
        Me.EditErrorTypeLink.Name = "llEditCompilerErrorType"
        Me.EditErrorTypeLink.Size = New System.Drawing.Size(148, 13)
        Me.EditErrorTypeLink.TabIndex = 74
        Me.EditErrorTypeLink.TabStop = True
        Me.EditErrorTypeLink.Text = "Edit Compiler Error Type..."
        '
        'CSharpErrorMessageLabel
        '
        Me.CSharpErrorMessageLabel.AutoSize = True
        Me.CSharpErrorMessageLabel.ForeColor = System.Drawing.Color.Navy
        Me.CSharpErrorMessageLabel.Location = New System.Drawing.Point(131, 66)
        Me.CSharpErrorMessageLabel.Name = "lblCSharpErrorMsg"
        Me.CSharpErrorMessageLabel.Size = New System.Drawing.Size(321, 13)
        Me.CSharpErrorMessageLabel.TabIndex = 9
        Me.CSharpErrorMessageLabel.Text = "Cannot implicitly convert type 'int' to 'enum type 'System.ConsoleSpecialKey''."
        '
        'ErrorTypeCaption
        '
        Me.ErrorTypeCaption.AutoSize = True
        Me.ErrorTypeCaption.Location = New System.Drawing.Point(12, 9)
        Me.ErrorTypeCaption.Name = "Label1"
        Me.ErrorTypeCaption.Size = New System.Drawing.Size(114, 13)
        Me.ErrorTypeCaption.TabIndex = 0
        Me.ErrorTypeCaption.Text = "Compiler Error Type:"
        '
        'FileCaption
        '
        Me.FileCaption.AutoSize = True
        Me.FileCaption.Location = New System.Drawing.Point(12, 66)
        Me.FileCaption.Name = "Label8"
        Me.FileCaption.Size = New System.Drawing.Size(95, 13)
        Me.FileCaption.TabIndex = 8
        Me.FileCaption.Text = "C# Error Message:"
        '
        'ErrorTypeIdLabel
        '
        Me.ErrorTypeIdLabel.AutoSize = True
        Me.ErrorTypeIdLabel.ForeColor = System.Drawing.Color.Navy
        Me.ErrorTypeIdLabel.Location = New System.Drawing.Point(131, 9)
        Me.ErrorTypeIdLabel.Name = "lblErrorTypeId"
        Me.ErrorTypeIdLabel.Size = New System.Drawing.Size(19, 13)
        Me.ErrorTypeIdLabel.TabIndex = 1
        Me.ErrorTypeIdLabel.Text = "Id"
        '
        'CSharpErrorCodeLabel
        '
        Me.CSharpErrorCodeLabel.AutoSize = True
        Me.CSharpErrorCodeLabel.ForeColor = System.Drawing.Color.Navy
        Me.CSharpErrorCodeLabel.Location = New System.Drawing.Point(131, 47)
        Me.CSharpErrorCodeLabel.Name = "lblCSharpErrorCode"
        Me.CSharpErrorCodeLabel.Size = New System.Drawing.Size(45, 13)
        Me.CSharpErrorCodeLabel.TabIndex = 7
        Me.CSharpErrorCodeLabel.Text = "CS1029"
        '
        'ProjectNameCaption
        '
        Me.ProjectNameCaption.AutoSize = True
        Me.ProjectNameCaption.Location = New System.Drawing.Point(270, 9)
        Me.ProjectNameCaption.Name = "Label3"
        Me.ProjectNameCaption.Size = New System.Drawing.Size(79, 13)
        Me.ProjectNameCaption.TabIndex = 2
        Me.ProjectNameCaption.Text = "Warning Level:"
        '
        'MessageCaption
        '
        Me.MessageCaption.AutoSize = True
        Me.MessageCaption.Location = New System.Drawing.Point(12, 47)
        Me.MessageCaption.Name = "Label6"
        Me.MessageCaption.Size = New System.Drawing.Size(74, 13)
        Me.MessageCaption.TabIndex = 6
        Me.MessageCaption.Text = "C# Error Code:"
        '
        'WarningLevelLabel
        '
        Me.WarningLevelLabel.AutoSize = True
        Me.WarningLevelLabel.ForeColor = System.Drawing.Color.Navy
        Me.WarningLevelLabel.Location = New System.Drawing.Point(351, 9)
        Me.WarningLevelLabel.Name = "lblWarningLevel"
        Me.WarningLevelLabel.Size = New System.Drawing.Size(13, 13)
        Me.WarningLevelLabel.TabIndex = 3
        Me.WarningLevelLabel.Text = "1"
        '
        'SourceCaption
        '
        Me.SourceCaption.AutoSize = True
        Me.SourceCaption.Location = New System.Drawing.Point(270, 28)
        Me.SourceCaption.Name = "Label5"
        Me.SourceCaption.Size = New System.Drawing.Size(32, 13)
        Me.SourceCaption.TabIndex = 4
        Me.SourceCaption.Text = "Tags:"
        '
        'ErrorsListView
        '
        Me.ErrorsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErrorsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProjectColumn, Me.IdColumn, Me.SeverityColumn, Me.FileColumn, Me.LineColumn, Me.CodeColumn})
        Me.ErrorsListView.EvenColor = System.Drawing.Color.LemonChiffon
        Me.ErrorsListView.FullRowSelect = True
        Me.ErrorsListView.GridLines = True
        Me.ErrorsListView.HideSelection = False
        Me.ErrorsListView.Location = New System.Drawing.Point(1, 92)
        Me.ErrorsListView.Name = "lvErrors"
        Me.ErrorsListView.OddColor = System.Drawing.Color.White
        Me.ErrorsListView.Size = New System.Drawing.Size(1063, 320)
        Me.ErrorsListView.TabIndex = 6
        Me.ErrorsListView.UseCompatibleStateImageBehavior = False
        Me.ErrorsListView.View = System.Windows.Forms.View.Details
        '
        'ProjectColumn
        '
        Me.ProjectColumn.Text = "Project"
        Me.ProjectColumn.Width = 135
        '
        'IdColumn
        '
        Me.IdColumn.Text = "Entity Name"
        Me.IdColumn.Width = 69
        '
        'SeverityColumn
        '
        Me.SeverityColumn.Text = "Element Kind"
        '
        'FileColumn
        '
        Me.FileColumn.Text = "VB Source"
        Me.FileColumn.Width = 226
        '
        'LineColumn
        '
        Me.LineColumn.Text = "C# Before"
        Me.LineColumn.Width = 259
        '
        'CodeColumn
        '
        Me.CodeColumn.Text = "C# After"
        Me.CodeColumn.Width = 279
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.VbCaption)
        Me.BottomPanel.Controls.Add(Me.ProjectCaption)
        Me.BottomPanel.Controls.Add(Me.CSharpAfterEditor)
        Me.BottomPanel.Controls.Add(Me.ProjectLink)
        Me.BottomPanel.Controls.Add(Me.CSharpBeforeEditor)
        Me.BottomPanel.Controls.Add(Me.AfterCaption)
        Me.BottomPanel.Controls.Add(Me.BeforeCaption)
        Me.BottomPanel.Controls.Add(Me.VbEditor)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 413)
        Me.BottomPanel.Name = "Panel2"
        Me.BottomPanel.Size = New System.Drawing.Size(1064, 156)
        Me.BottomPanel.TabIndex = 7
        '
        'VbCaption
        '
        Me.VbCaption.AutoSize = True
        Me.VbCaption.Location = New System.Drawing.Point(5, 123)
        Me.VbCaption.Name = "Label12"
        Me.VbCaption.Size = New System.Drawing.Size(72, 13)
        Me.VbCaption.TabIndex = 10
        Me.VbCaption.Text = "C# After Edit:"
        '
        'ProjectCaption
        '
        Me.ProjectCaption.AutoSize = True
        Me.ProjectCaption.Location = New System.Drawing.Point(5, 5)
        Me.ProjectCaption.Name = "Label10"
        Me.ProjectCaption.Size = New System.Drawing.Size(43, 13)
        Me.ProjectCaption.TabIndex = 2
        Me.ProjectCaption.Text = "VB Cs"
        '
        'CSharpAfterEditor
        '
        Me.CSharpAfterEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Document1.Language = Me.CSharpSyntaxLanguage
        Me.CSharpAfterEditor.Document = Document1
        Me.CSharpAfterEditor.Location = New System.Drawing.Point(93, 111)
        Me.CSharpAfterEditor.Name = "seCSharpAfter"
        Me.CSharpAfterEditor.Size = New System.Drawing.Size(966, 40)
        Me.CSharpAfterEditor.TabIndex = 9
        Me.CSharpAfterEditor.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'ProjectLink
        '
        Me.ProjectLink.AutoSize = True
        Me.ProjectLink.Location = New System.Drawing.Point(90, 5)
        Me.ProjectLink.Name = "llProject"
        Me.ProjectLink.Size = New System.Drawing.Size(69, 13)
        Me.ProjectLink.TabIndex = 7
        Me.ProjectLink.TabStop = True
        Me.ProjectLink.Text = "proj"
        '
        'CSharpBeforeEditor
        '
        Me.CSharpBeforeEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Document2.Language = Me.CSharpSyntaxLanguage
        Me.CSharpBeforeEditor.Document = Document2
        Me.CSharpBeforeEditor.Location = New System.Drawing.Point(93, 67)
        Me.CSharpBeforeEditor.Name = "seCSharpBefore"
        Me.CSharpBeforeEditor.Size = New System.Drawing.Size(966, 40)
        Me.CSharpBeforeEditor.TabIndex = 6
        Me.CSharpBeforeEditor.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'AfterCaption
        '
        Me.AfterCaption.AutoSize = True
        Me.AfterCaption.Location = New System.Drawing.Point(5, 79)
        Me.AfterCaption.Name = "Label9"
        Me.AfterCaption.Size = New System.Drawing.Size(81, 13)
        Me.AfterCaption.TabIndex = 8
        Me.AfterCaption.Text = "C# Before Edit:"
        '
        'BeforeCaption
        '
        Me.BeforeCaption.AutoSize = True
        Me.BeforeCaption.Location = New System.Drawing.Point(5, 35)
        Me.BeforeCaption.Name = "Label11"
        Me.BeforeCaption.Size = New System.Drawing.Size(47, 13)
        Me.BeforeCaption.TabIndex = 4
        Me.BeforeCaption.Text = "VB After"
        '
        'VbEditor
        '
        Me.VbEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Document3.Language = Me.VbSyntaxLanguage
        Me.VbEditor.Document = Document3
        Me.VbEditor.Location = New System.Drawing.Point(93, 22)
        Me.VbEditor.Name = "seVB"
        Me.VbEditor.Size = New System.Drawing.Size(966, 40)
        Me.VbEditor.TabIndex = 5
        Me.VbEditor.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'VbSyntaxLanguage
        '
        Me.VbSyntaxLanguage.ErrorDisplayEnabled = False
        '
        'CSharpSyntaxLanguage
        '
        Me.CSharpSyntaxLanguage.ErrorDisplayEnabled = False
        '
        'frmCompilerErrorsForType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1064, 591)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.ErrorsListView)
        Me.Controls.Add(Me.StatusPanel)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompilerErrorsForType"
        Me.Text = "Compiler Errors"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.StatusPanel.ResumeLayout(False)
        Me.StatusPanel.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Friend WithEvents ProjectTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SeverityLabel As System.Windows.Forms.Label
    Friend WithEvents EditErrorTypeLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CSharpErrorMessageLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorTypeCaption As System.Windows.Forms.Label
    Friend WithEvents FileCaption As System.Windows.Forms.Label
    Friend WithEvents ErrorTypeIdLabel As System.Windows.Forms.Label
    Friend WithEvents CSharpErrorCodeLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectNameCaption As System.Windows.Forms.Label
    Friend WithEvents MessageCaption As System.Windows.Forms.Label
    Friend WithEvents WarningLevelLabel As System.Windows.Forms.Label
    Friend WithEvents SourceCaption As System.Windows.Forms.Label
    Friend WithEvents ErrorsListView As ReportListView.ReportListView
    Friend WithEvents ProjectColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents VbCaption As System.Windows.Forms.Label
    Friend WithEvents ProjectCaption As System.Windows.Forms.Label
    Friend WithEvents CSharpAfterEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents ProjectLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CSharpBeforeEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents AfterCaption As System.Windows.Forms.Label
    Friend WithEvents BeforeCaption As System.Windows.Forms.Label
    Friend WithEvents VbEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents UrlLink As System.Windows.Forms.LinkLabel
    Friend WithEvents IdColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SeverityColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CSharpSyntaxLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents VbSyntaxLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
End Class
