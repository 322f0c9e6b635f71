Partial Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.PrevProblemButton = New System.Windows.Forms.ToolStripButton()
        Me.NextProblemButton = New System.Windows.Forms.ToolStripButton()
        Me.NextFileButton = New System.Windows.Forms.ToolStripButton()
        Me.ConvertIconButton = New System.Windows.Forms.ToolStripButton()
        Me.OutputIconButton = New System.Windows.Forms.ToolStripButton()
        Me.OutputIconMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerticalLeftViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontalViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProblemsViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesCaptionItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesOptionsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesFilterItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesCommandItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondTitleLabel = New System.Windows.Forms.Label()
        Me.CSTitleLabel = New System.Windows.Forms.Label()
        Me.lbl46 = New System.Windows.Forms.Label()
        Me.spnFileWindows = New System.Windows.Forms.Label()
        Me.tpgScannedFiles = New System.Windows.Forms.TabPage()
        Me.lvwFileWindows = New ReportListView.ReportListView()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectConversionResults))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim Document2 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim Document3 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Dim Document4 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer2 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Dim Document5 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer3 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Dim Document6 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer4 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Dim Document7 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer5 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        Me.VbLanguage = New ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage(Me._components)
        Me.CSharpLanguage = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me._components)
        Me.MainImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.MainSplit = New System.Windows.Forms.SplitContainer()
        Me.ContentSplit = New System.Windows.Forms.SplitContainer()
        Me.LogSplit = New System.Windows.Forms.SplitContainer()
        Me.SourceEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ReportEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.CSToolStrip = New System.Windows.Forms.ToolStrip()
        Me.VBToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.EmptyLabel = New System.Windows.Forms.Label()
        Me.ProjectTree = New System.Windows.Forms.TreeView()
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.ResultsTabs = New System.Windows.Forms.TabControl()
        Me.ProjectTab = New System.Windows.Forms.TabPage()
        Me.ErrorListView = New ReportListView.ReportListView()
        Me.NameColumn = New System.Windows.Forms.ColumnHeader()
        Me.TypeColumn = New System.Windows.Forms.ColumnHeader()
        Me.SourceColumn = New System.Windows.Forms.ColumnHeader()
        Me.TargetColumn = New System.Windows.Forms.ColumnHeader()
        Me.StatusColumn = New System.Windows.Forms.ColumnHeader()
        Me.MessageColumn = New System.Windows.Forms.ColumnHeader()
        Me.LineColumn = New System.Windows.Forms.ColumnHeader()
        Me.SummaryTab = New System.Windows.Forms.TabPage()
        Me.DetailSplit = New System.Windows.Forms.SplitContainer()
        Me.WarningListView = New ReportListView.ReportListView()
        Me.FileColumn = New System.Windows.Forms.ColumnHeader()
        Me.ProjectColumn = New System.Windows.Forms.ColumnHeader()
        Me.SeverityColumn = New System.Windows.Forms.ColumnHeader()
        Me.CodeColumn = New System.Windows.Forms.ColumnHeader()
        Me.ccms = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.miRetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.miIgnore = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProblemMarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProblemUnmarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSlot41 = New System.Windows.Forms.Label()
        Me.LinkLabelViewErrorDetail = New System.Windows.Forms.LinkLabel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.seUserNote = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.HelpLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.DetailsTab = New System.Windows.Forms.TabPage()
        Me.sc4 = New System.Windows.Forms.SplitContainer()
        Me.ResultsListView = New ReportListView.ReportListView()
        Me.ElapsedColumn = New System.Windows.Forms.ColumnHeader()
        Me.CountColumn = New System.Windows.Forms.ColumnHeader()
        Me.PathColumn = New System.Windows.Forms.ColumnHeader()
        Me.NoteColumn = New System.Windows.Forms.ColumnHeader()
        Me.DateColumn = New System.Windows.Forms.ColumnHeader()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.miRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.miUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotesMarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesUnmarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSlot42 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.seUserNotes = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.seVBUserNotes = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LogTab = New System.Windows.Forms.TabPage()
        Me.sc3 = New System.Windows.Forms.SplitContainer()
        Me.InfoListView = New ReportListView.ReportListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.cmsRuleError = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.miCreateVBRuleFromCSError = New System.Windows.Forms.ToolStripMenuItem()
        Me.miCreateCSRuleFromVBError = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompilerErrorFixesLineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ErrorsMarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorsUnmarkWorkedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSlot43 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.seCustomRuleVBUserNotes = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.seCustomRuleCSUserNotes = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot06 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot09 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSlot26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot30 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot50 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot34 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeparatorSlot38 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSlot44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot51 = New System.Windows.Forms.ToolStripSeparator()
        Me.Separator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowMultiLineLambdasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CompileExecutablesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslCustomRuleFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbtnVbLocatorTree = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnVbResultBreadcrumb = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnVbDifferenceNavigation = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSynchCSScrolling = New System.Windows.Forms.ToolStripButton()
        Me.tsmTypeConverter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MenuItemSlot01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTypeConverterVBExcelObject = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot02 = New System.Windows.Forms.ToolStripSeparator()
        Me.miTypeConverterVBaseObject = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot20 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSlot21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSynchOriginalToM = New System.Windows.Forms.ToolStripButton()
        Me.btnSynchMToOriginal = New System.Windows.Forms.ToolStripButton()
        Me.SaveCSButton = New System.Windows.Forms.ToolStripButton()
        Me.UndoCSButton = New System.Windows.Forms.ToolStripButton()
        Me.RedoCSButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveVBButton = New System.Windows.Forms.ToolStripButton()
        Me.UndoVBButton = New System.Windows.Forms.ToolStripButton()
        Me.RedoVBButton = New System.Windows.Forms.ToolStripButton()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MenuItemSlot04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSlot17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorSlot23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSlot24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSlot47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditNoteTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditProblemTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCompilerErrorTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VBCompilerErrorsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainSplit.Panel1.SuspendLayout()
        Me.MainSplit.Panel2.SuspendLayout()
        Me.MainSplit.SuspendLayout()
        Me.ContentSplit.Panel1.SuspendLayout()
        Me.ContentSplit.Panel2.SuspendLayout()
        Me.ContentSplit.SuspendLayout()
        Me.LogSplit.Panel1.SuspendLayout()
        Me.LogSplit.Panel2.SuspendLayout()
        Me.LogSplit.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        Me.CSToolStrip.SuspendLayout()
        Me.VBToolStrip.SuspendLayout()
        Me.ResultsTabs.SuspendLayout()
        Me.ProjectTab.SuspendLayout()
        Me.SummaryTab.SuspendLayout()
        Me.DetailSplit.Panel1.SuspendLayout()
        Me.DetailSplit.Panel2.SuspendLayout()
        Me.DetailSplit.SuspendLayout()
        Me.ccms.SuspendLayout()
        Me.DetailsTab.SuspendLayout()
        Me.sc4.Panel1.SuspendLayout()
        Me.sc4.Panel2.SuspendLayout()
        Me.sc4.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.LogTab.SuspendLayout()
        Me.sc3.Panel1.SuspendLayout()
        Me.sc3.Panel2.SuspendLayout()
        Me.sc3.SuspendLayout()
        Me.cmsRuleError.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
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
        'MainImageList
        '
        Me.MainImageList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MainImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.MainImageList.Images.SetKeyName(0, "ProjectFileChangesCompleteHS.png")
        Me.MainImageList.Images.SetKeyName(1, "")
        Me.MainImageList.Images.SetKeyName(2, "")
        Me.MainImageList.Images.SetKeyName(3, "")
        Me.MainImageList.Images.SetKeyName(4, "")
        Me.MainImageList.Images.SetKeyName(5, "")
        Me.MainImageList.Images.SetKeyName(6, "")
        Me.MainImageList.Images.SetKeyName(7, "")
        Me.MainImageList.Images.SetKeyName(8, "")
        Me.MainImageList.Images.SetKeyName(9, "")
        Me.MainImageList.Images.SetKeyName(10, "")
        Me.MainImageList.Images.SetKeyName(11, "")
        Me.MainImageList.Images.SetKeyName(12, "")
        Me.MainImageList.Images.SetKeyName(13, "")
        Me.MainImageList.Images.SetKeyName(14, "")
        Me.MainImageList.Images.SetKeyName(15, "")
        Me.MainImageList.Images.SetKeyName(16, "")
        Me.MainImageList.Images.SetKeyName(17, "FolderClosedHS.ico")
        Me.MainImageList.Images.SetKeyName(18, "FolderOpenHS.ico")
        Me.MainImageList.Images.SetKeyName(19, "VBClass.png")
        Me.MainImageList.Images.SetKeyName(20, "VBInterface.png")
        Me.MainImageList.Images.SetKeyName(21, "VBModule.png")
        Me.MainImageList.Images.SetKeyName(22, "FolderClosedHS.ico")
        Me.MainImageList.Images.SetKeyName(23, "CSClass.png")
        Me.MainImageList.Images.SetKeyName(24, "0Bullet.bmp")
        Me.MainImageList.Images.SetKeyName(25, "CSEnum.png")
        Me.MainImageList.Images.SetKeyName(26, "CSStructure.png")
        '
        'MainSplit
        '
        Me.MainSplit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainSplit.Location = New System.Drawing.Point(0, 65)
        Me.MainSplit.Name = "sc"
        Me.MainSplit.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplit.Panel1
        '
        Me.MainSplit.Panel1.Controls.Add(Me.ContentSplit)
        '
        'MainSplit.Panel2
        '
        Me.MainSplit.Panel2.Controls.Add(Me.ResultsTabs)
        Me.MainSplit.Size = New System.Drawing.Size(982, 628)
        Me.MainSplit.SplitterDistance = 389
        Me.MainSplit.TabIndex = 2
        '
        'ContentSplit
        '
        Me.ContentSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentSplit.Location = New System.Drawing.Point(0, 0)
        Me.ContentSplit.Name = "sc1"
        '
        'ContentSplit.Panel1
        '
        Me.ContentSplit.Panel1.Controls.Add(Me.LogSplit)
        Me.ContentSplit.Panel1.Controls.Add(Me.SummaryPanel)
        '
        'ContentSplit.Panel2
        '
        Me.ContentSplit.Panel2.Controls.Add(Me.EmptyLabel)
        Me.ContentSplit.Panel2.Controls.Add(Me.ProjectTree)
        Me.ContentSplit.Size = New System.Drawing.Size(982, 389)
        Me.ContentSplit.SplitterDistance = 741
        Me.ContentSplit.TabIndex = 0
        '
        'LogSplit
        '
        Me.LogSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogSplit.Location = New System.Drawing.Point(0, 29)
        Me.LogSplit.Name = "sc2"
        '
        'LogSplit.Panel1
        '
        Me.LogSplit.Panel1.Controls.Add(Me.SourceEditor)
        '
        'LogSplit.Panel2
        '
        Me.LogSplit.Panel2.Controls.Add(Me.HintLabel)
        Me.LogSplit.Panel2.Controls.Add(Me.ReportEditor)
        Me.LogSplit.Size = New System.Drawing.Size(741, 360)
        Me.LogSplit.SplitterDistance = 363
        Me.LogSplit.TabIndex = 1
        '
        'SourceEditor
        '
        Me.SourceEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Document1.Language = Me.VbLanguage
        Document1.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.SourceEditor.Document = Document1
        Me.SourceEditor.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.SourceEditor.IndicatorMarginVisible = False
        Me.SourceEditor.LineNumberMarginVisible = True
        Me.SourceEditor.Location = New System.Drawing.Point(0, 0)
        Me.SourceEditor.Name = "seVB"
        Me.SourceEditor.Size = New System.Drawing.Size(363, 360)
        Me.SourceEditor.TabIndex = 1
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(3, 3)
        Me.HintLabel.Name = "lblVBFilename"
        Me.HintLabel.Size = New System.Drawing.Size(49, 13)
        Me.HintLabel.TabIndex = 2
        Me.HintLabel.Text = "Label16"
        Me.HintLabel.Visible = False
        '
        'ReportEditor
        '
        Me.ReportEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Document2.Language = Me.CSharpLanguage
        Document2.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Me.ReportEditor.Document = Document2
        Me.ReportEditor.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.ReportEditor.IndicatorMarginVisible = False
        Me.ReportEditor.LineNumberMarginVisible = True
        Me.ReportEditor.Location = New System.Drawing.Point(0, 0)
        Me.ReportEditor.Name = "seCS"
        Me.ReportEditor.Size = New System.Drawing.Size(371, 376)
        Me.ReportEditor.TabIndex = 2
        '
        'SummaryPanel
        '
        Me.SummaryPanel.Controls.Add(Me.CSToolStrip)
        Me.SummaryPanel.Controls.Add(Me.VBToolStrip)
        Me.SummaryPanel.Controls.Add(Me.SummaryLabel)
        Me.SummaryPanel.Controls.Add(Me.StatusLabel)
        Me.SummaryPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SummaryPanel.Location = New System.Drawing.Point(0, 0)
        Me.SummaryPanel.Name = "Panel1"
        Me.SummaryPanel.Size = New System.Drawing.Size(741, 29)
        Me.SummaryPanel.TabIndex = 0
        '
        'CSToolStrip
        '
        Me.CSToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.CSToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCSButton, Me.UndoCSButton, Me.RedoCSButton})
        Me.CSToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.CSToolStrip.Location = New System.Drawing.Point(404, 3)
        Me.CSToolStrip.Name = "ToolStrip1"
        Me.CSToolStrip.Size = New System.Drawing.Size(70, 23)
        Me.CSToolStrip.TabIndex = 6
        '
        'VBToolStrip
        '
        Me.VBToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.VBToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveVBButton, Me.UndoVBButton, Me.RedoVBButton})
        Me.VBToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.VBToolStrip.Location = New System.Drawing.Point(136, 3)
        Me.VBToolStrip.Name = "ToolStrip6"
        Me.VBToolStrip.Size = New System.Drawing.Size(70, 23)
        Me.VBToolStrip.TabIndex = 0
        '
        'SummaryLabel
        '
        Me.SummaryLabel.AutoSize = True
        Me.SummaryLabel.Location = New System.Drawing.Point(343, 5)
        Me.SummaryLabel.Name = "Label1"
        Me.SummaryLabel.Size = New System.Drawing.Size(49, 13)
        Me.SummaryLabel.TabIndex = 1
        Me.SummaryLabel.Text = "Label16"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(3, 7)
        Me.StatusLabel.Name = "Label14"
        Me.StatusLabel.Size = New System.Drawing.Size(69, 13)
        Me.StatusLabel.TabIndex = 0
        Me.StatusLabel.Text = "Output File:"
        '
        'EmptyLabel
        '
        Me.EmptyLabel.AutoSize = True
        Me.EmptyLabel.Location = New System.Drawing.Point(3, 6)
        Me.EmptyLabel.Name = "Label15"
        Me.EmptyLabel.Size = New System.Drawing.Size(81, 13)
        Me.EmptyLabel.TabIndex = 2
        Me.EmptyLabel.Text = "Original Result:"
        '
        'ProjectTree
        '
        Me.ProjectTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectTree.ImageIndex = 0
        Me.ProjectTree.ImageList = Me.SmallImageList
        Me.ProjectTree.Location = New System.Drawing.Point(2, 22)
        Me.ProjectTree.Name = "tvAll"
        Me.ProjectTree.SelectedImageIndex = 0
        Me.ProjectTree.Size = New System.Drawing.Size(232, 364)
        Me.ProjectTree.TabIndex = 3
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageList.Images.SetKeyName(0, "TreeIconCollapsedHS.ico")
        Me.SmallImageList.Images.SetKeyName(1, "TreeIconExpandedHS.ico")
        Me.SmallImageList.Images.SetKeyName(2, "0Bullet.bmp")
        Me.SmallImageList.Images.SetKeyName(3, "VBClassTree.gif")
        Me.SmallImageList.Images.SetKeyName(4, "FolderClosedHS.ico")
        Me.SmallImageList.Images.SetKeyName(5, "FolderDroppedHS.ico")
        Me.SmallImageList.Images.SetKeyName(6, "FolderEmptyHS.ico")
        Me.SmallImageList.Images.SetKeyName(7, "FolderOpenHS.ico")
        Me.SmallImageList.Images.SetKeyName(8, "FolderRXHS.ico")
        '
        'ResultsTabs
        '
        Me.ResultsTabs.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.ResultsTabs.Controls.Add(Me.ProjectTab)
        Me.ResultsTabs.Controls.Add(Me.SummaryTab)
        Me.ResultsTabs.Controls.Add(Me.DetailsTab)
        Me.ResultsTabs.Controls.Add(Me.LogTab)
        Me.ResultsTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsTabs.ImageList = Me.SmallImageList
        Me.ResultsTabs.Location = New System.Drawing.Point(0, 0)
        Me.ResultsTabs.Name = "TabControl1"
        Me.ResultsTabs.SelectedIndex = 0
        Me.ResultsTabs.Size = New System.Drawing.Size(982, 235)
        Me.ResultsTabs.TabIndex = 4
        '
        'ProjectTab
        '
        Me.ProjectTab.Controls.Add(Me.ErrorListView)
        Me.ProjectTab.Location = New System.Drawing.Point(4, 4)
        Me.ProjectTab.Name = "TabPage4"
        Me.ProjectTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ProjectTab.Size = New System.Drawing.Size(974, 208)
        Me.ProjectTab.TabIndex = 0
        Me.ProjectTab.Text = "Default Project Options"
        Me.ProjectTab.UseVisualStyleBackColor = True
        '
        'ErrorListView
        '
        Me.ErrorListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.TypeColumn, Me.SourceColumn, Me.TargetColumn, Me.StatusColumn, Me.MessageColumn, Me.LineColumn})
        Me.ErrorListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorListView.EvenColor = System.Drawing.Color.White
        Me.ErrorListView.FullRowSelect = True
        Me.ErrorListView.GridLines = True
        Me.ErrorListView.HideSelection = False
        Me.ErrorListView.Location = New System.Drawing.Point(3, 3)
        Me.ErrorListView.Name = "lvDefaultProjectOptions"
        Me.ErrorListView.OddColor = System.Drawing.Color.White
        Me.ErrorListView.Size = New System.Drawing.Size(968, 202)
        Me.ErrorListView.SmallImageList = Me.SmallImageList
        Me.ErrorListView.TabIndex = 0
        Me.ErrorListView.UseCompatibleStateImageBehavior = False
        Me.ErrorListView.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = "Default Project Option"
        Me.NameColumn.Width = 250
        '
        'TypeColumn
        '
        Me.TypeColumn.Text = "Value"
        Me.TypeColumn.Width = 66
        '
        'SourceColumn
        '
        Me.SourceColumn.Text = "Type"
        Me.SourceColumn.Width = 67
        '
        'TargetColumn
        '
        Me.TargetColumn.Text = "Errors"
        Me.TargetColumn.Width = 102
        '
        'StatusColumn
        '
        Me.StatusColumn.Text = "Warnings"
        Me.StatusColumn.Width = 102
        '
        'MessageColumn
        '
        Me.MessageColumn.Text = "Can Modify With Rules"
        Me.MessageColumn.Width = 146
        '
        'LineColumn
        '
        Me.LineColumn.Text = "Can Modify W/O Rules"
        Me.LineColumn.Width = 102
        '
        'SummaryTab
        '
        Me.SummaryTab.Controls.Add(Me.DetailSplit)
        Me.SummaryTab.ImageIndex = 2
        Me.SummaryTab.Location = New System.Drawing.Point(4, 4)
        Me.SummaryTab.Name = "TabPage2"
        Me.SummaryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SummaryTab.Size = New System.Drawing.Size(974, 208)
        Me.SummaryTab.TabIndex = 1
        Me.SummaryTab.Text = "Errors"
        Me.SummaryTab.UseVisualStyleBackColor = True
        '
        'DetailSplit
        '
        Me.DetailSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailSplit.Location = New System.Drawing.Point(3, 3)
        Me.DetailSplit.Name = "sc5"
        '
        'DetailSplit.Panel1
        '
        Me.DetailSplit.Panel1.Controls.Add(Me.WarningListView)
        '
        'DetailSplit.Panel2
        '
        Me.DetailSplit.Panel2.AutoScroll = True
        Me.DetailSplit.Panel2.Controls.Add(Me.LabelSlot41)
        Me.DetailSplit.Panel2.Controls.Add(Me.LinkLabelViewErrorDetail)
        Me.DetailSplit.Panel2.Controls.Add(Me.Label17)
        Me.DetailSplit.Panel2.Controls.Add(Me.seUserNote)
        Me.DetailSplit.Panel2.Controls.Add(Me.TitleLabel)
        Me.DetailSplit.Panel2.Controls.Add(Me.HelpLinkLabel)
        Me.DetailSplit.Panel2.Controls.Add(Me.FooterLabel)
        Me.DetailSplit.Size = New System.Drawing.Size(968, 202)
        Me.DetailSplit.SplitterDistance = 547
        Me.DetailSplit.TabIndex = 2
        '
        'WarningListView
        '
        Me.WarningListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileColumn, Me.ProjectColumn, Me.SeverityColumn, Me.CodeColumn})
        Me.WarningListView.ContextMenuStrip = Me.ccms
        Me.WarningListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WarningListView.EvenColor = System.Drawing.Color.White
        Me.WarningListView.FullRowSelect = True
        Me.WarningListView.GridLines = True
        Me.WarningListView.HideSelection = False
        Me.WarningListView.Location = New System.Drawing.Point(0, 0)
        Me.WarningListView.MultiSelect = False
        Me.WarningListView.Name = "lvConversionErrors"
        Me.WarningListView.OddColor = System.Drawing.Color.White
        Me.WarningListView.Size = New System.Drawing.Size(547, 202)
        Me.WarningListView.SmallImageList = Me.SmallImageList
        Me.WarningListView.TabIndex = 1
        Me.WarningListView.UseCompatibleStateImageBehavior = False
        Me.WarningListView.View = System.Windows.Forms.View.Details
        '
        'FileColumn
        '
        Me.FileColumn.Text = "Line Number"
        Me.FileColumn.Width = 81
        '
        'ProjectColumn
        '
        Me.ProjectColumn.Text = "Error Description"
        Me.ProjectColumn.Width = 214
        '
        'SeverityColumn
        '
        Me.SeverityColumn.Text = "Related Code"
        Me.SeverityColumn.Width = 152
        '
        'CodeColumn
        '
        Me.CodeColumn.Text = "Can be Ignored"
        '
        'ccms
        '
        Me.ccms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRetry, Me.miIgnore, Me.Separator13, Me.ProblemMarkWorkedMenuItem, Me.ProblemUnmarkWorkedMenuItem})
        Me.ccms.Name = "cms"
        Me.ccms.Size = New System.Drawing.Size(182, 98)
        '
        'miRetry
        '
        Me.miRetry.Name = "miRetry"
        Me.miRetry.Size = New System.Drawing.Size(181, 22)
        Me.miRetry.Text = "View error &details"
        '
        'miIgnore
        '
        Me.miIgnore.Name = "miIgnore"
        Me.miIgnore.Size = New System.Drawing.Size(181, 22)
        Me.miIgnore.Text = "View &file"
        '
        'Separator13
        '
        Me.Separator13.Name = "ToolStripSeparator2"
        Me.Separator13.Size = New System.Drawing.Size(178, 6)
        '
        'ProblemMarkWorkedMenuItem
        '
        Me.ProblemMarkWorkedMenuItem.Name = "miViewReportDetail"
        Me.ProblemMarkWorkedMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ProblemMarkWorkedMenuItem.Text = "View &report detail"
        '
        'ProblemUnmarkWorkedMenuItem
        '
        Me.ProblemUnmarkWorkedMenuItem.Name = "miAddUserComment"
        Me.ProblemUnmarkWorkedMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ProblemUnmarkWorkedMenuItem.Text = "&Add User Comment"
        '
        'LabelSlot41
        '
        Me.LabelSlot41.BackColor = System.Drawing.Color.LightYellow
        Me.LabelSlot41.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSlot41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSlot41.ImageList = Me.SmallImageList
        Me.LabelSlot41.Location = New System.Drawing.Point(0, 0)
        Me.LabelSlot41.Name = "Label16"
        Me.LabelSlot41.Size = New System.Drawing.Size(400, 24)
        Me.LabelSlot41.TabIndex = 79
        Me.LabelSlot41.Text = "Errors:"
        Me.LabelSlot41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelViewErrorDetail
        '
        Me.LinkLabelViewErrorDetail.AutoSize = True
        Me.LinkLabelViewErrorDetail.Location = New System.Drawing.Point(5, 192)
        Me.LinkLabelViewErrorDetail.Name = "LinkLabelViewErrorDetail"
        Me.LinkLabelViewErrorDetail.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabelViewErrorDetail.TabIndex = 78
        Me.LinkLabelViewErrorDetail.TabStop = True
        Me.LinkLabelViewErrorDetail.Text = "View error &details"
        Me.LinkLabelViewErrorDetail.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 105)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Output File:"
        Me.Label17.Visible = False
        '
        'seUserNote
        '
        Me.seUserNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seUserNote.AutoScroll = True
        Document3.Language = Me.VbLanguage
        Document3.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Document3.ReadOnly = True
        Me.seUserNote.Document = Document3
        Me.seUserNote.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.seUserNote.IndicatorMarginVisible = False
        Me.seUserNote.LineNumberMarginFont = New System.Drawing.Font("Consolas", 8.0!)
        Me.seUserNote.LineNumberMarginVisible = True
        Me.seUserNote.LineNumberMarginWidth = 30
        Me.seUserNote.Location = New System.Drawing.Point(8, 124)
        Me.seUserNote.Name = "seUserNote"
        VisualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.seUserNote.Renderer = VisualStudio2005SyntaxEditorRenderer1
        Me.seUserNote.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.None
        Me.seUserNote.Size = New System.Drawing.Size(0, 39)
        Me.seUserNote.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seUserNote.TabIndex = 68
        Me.seUserNote.Visible = False
        Me.seUserNote.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'HelpLinkLabel
        '
        Me.HelpLinkLabel.AutoSize = True
        Me.HelpLinkLabel.Location = New System.Drawing.Point(117, 192)
        Me.HelpLinkLabel.Name = "LinkLabel5"
        Me.HelpLinkLabel.Size = New System.Drawing.Size(48, 13)
        Me.HelpLinkLabel.TabIndex = 1
        Me.HelpLinkLabel.TabStop = True
        Me.HelpLinkLabel.Text = "View &file"
        Me.HelpLinkLabel.Visible = False
        '
        'FooterLabel
        '
        Me.FooterLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FooterLabel.Location = New System.Drawing.Point(5, 46)
        Me.FooterLabel.Name = "Label11"
        Me.FooterLabel.Size = New System.Drawing.Size(0, 63)
        Me.FooterLabel.TabIndex = 0
        Me.FooterLabel.Text = "You may add a user comment to report to you if this file cannot be converted for" & _
            " some reason."
        Me.FooterLabel.Visible = False
        '
        'DetailsTab
        '
        Me.DetailsTab.Controls.Add(Me.sc4)
        Me.DetailsTab.ImageIndex = 3
        Me.DetailsTab.Location = New System.Drawing.Point(4, 4)
        Me.DetailsTab.Name = "TabPage1"
        Me.DetailsTab.Size = New System.Drawing.Size(974, 208)
        Me.DetailsTab.TabIndex = 2
        Me.DetailsTab.Text = "Warnings"
        Me.DetailsTab.UseVisualStyleBackColor = True
        '
        'sc4
        '
        Me.sc4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc4.Location = New System.Drawing.Point(0, 0)
        Me.sc4.Name = "sc4"
        '
        'sc4.Panel1
        '
        Me.sc4.Panel1.Controls.Add(Me.ResultsListView)
        '
        'sc4.Panel2
        '
        Me.sc4.Panel2.AutoScroll = True
        Me.sc4.Panel2.Controls.Add(Me.LabelSlot42)
        Me.sc4.Panel2.Controls.Add(Me.LinkLabel1)
        Me.sc4.Panel2.Controls.Add(Me.lblFilename)
        Me.sc4.Panel2.Controls.Add(Me.Label2)
        Me.sc4.Panel2.Controls.Add(Me.seUserNotes)
        Me.sc4.Panel2.Controls.Add(Me.seVBUserNotes)
        Me.sc4.Panel2.Controls.Add(Me.Label10)
        Me.sc4.Panel2.Controls.Add(Me.LinkLabel2)
        Me.sc4.Panel2.Controls.Add(Me.Label3)
        Me.sc4.Size = New System.Drawing.Size(974, 208)
        Me.sc4.SplitterDistance = 578
        Me.sc4.TabIndex = 3
        '
        'ResultsListView
        '
        Me.ResultsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ElapsedColumn, Me.CountColumn, Me.PathColumn, Me.NoteColumn, Me.DateColumn})
        Me.ResultsListView.ContextMenuStrip = Me.cms
        Me.ResultsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsListView.EvenColor = System.Drawing.Color.White
        Me.ResultsListView.FullRowSelect = True
        Me.ResultsListView.GridLines = True
        Me.ResultsListView.HideSelection = False
        Me.ResultsListView.Location = New System.Drawing.Point(0, 0)
        Me.ResultsListView.MultiSelect = False
        Me.ResultsListView.Name = "lvConversionWarnings"
        Me.ResultsListView.OddColor = System.Drawing.Color.White
        Me.ResultsListView.Size = New System.Drawing.Size(578, 208)
        Me.ResultsListView.SmallImageList = Me.SmallImageList
        Me.ResultsListView.TabIndex = 2
        Me.ResultsListView.UseCompatibleStateImageBehavior = False
        Me.ResultsListView.View = System.Windows.Forms.View.Details
        '
        'ElapsedColumn
        '
        Me.ElapsedColumn.Text = "Line Number"
        Me.ElapsedColumn.Width = 78
        '
        'CountColumn
        '
        Me.CountColumn.Text = "Error Description"
        Me.CountColumn.Width = 214
        '
        'PathColumn
        '
        Me.PathColumn.Text = "Related Code"
        Me.PathColumn.Width = 152
        '
        'NoteColumn
        '
        Me.NoteColumn.Text = "Can be Ignored"
        '
        'DateColumn
        '
        Me.DateColumn.Text = "Input File"
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRedo, Me.miUndo, Me.Separator14, Me.NotesMarkWorkedMenuItem, Me.NotesUnmarkWorkedMenuItem})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(182, 98)
        '
        'miRedo
        '
        Me.miRedo.Name = "miRedo"
        Me.miRedo.Size = New System.Drawing.Size(181, 22)
        Me.miRedo.Text = "View error &details"
        '
        'miUndo
        '
        Me.miUndo.Name = "miUndo"
        Me.miUndo.Size = New System.Drawing.Size(181, 22)
        Me.miUndo.Text = "View &file"
        '
        'Separator14
        '
        Me.Separator14.Name = "ToolStripSeparator7"
        Me.Separator14.Size = New System.Drawing.Size(178, 6)
        '
        'NotesMarkWorkedMenuItem
        '
        Me.NotesMarkWorkedMenuItem.Name = "miAddNote"
        Me.NotesMarkWorkedMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.NotesMarkWorkedMenuItem.Text = "View &report detail"
        '
        'NotesUnmarkWorkedMenuItem
        '
        Me.NotesUnmarkWorkedMenuItem.Name = "miViewWarningDetail"
        Me.NotesUnmarkWorkedMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.NotesUnmarkWorkedMenuItem.Text = "&Add User Comment"
        '
        'LabelSlot42
        '
        Me.LabelSlot42.BackColor = System.Drawing.Color.LightYellow
        Me.LabelSlot42.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSlot42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSlot42.ImageList = Me.SmallImageList
        Me.LabelSlot42.Location = New System.Drawing.Point(0, 0)
        Me.LabelSlot42.Name = "Label7"
        Me.LabelSlot42.Size = New System.Drawing.Size(392, 24)
        Me.LabelSlot42.TabIndex = 80
        Me.LabelSlot42.Text = "Search Results:"
        Me.LabelSlot42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 195)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel1.TabIndex = 77
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "View error &details"
        Me.LinkLabel1.Visible = False
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilename.Location = New System.Drawing.Point(98, 91)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(49, 13)
        Me.lblFilename.TabIndex = 72
        Me.lblFilename.Text = "Label16"
        Me.lblFilename.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Output File:"
        Me.Label2.Visible = False
        '
        'seUserNotes
        '
        Me.seUserNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seUserNotes.AutoScroll = True
        Document4.Language = Me.CSharpLanguage
        Document4.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Document4.ReadOnly = True
        Me.seUserNotes.Document = Document4
        Me.seUserNotes.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.seUserNotes.IndicatorMarginVisible = False
        Me.seUserNotes.LineNumberMarginFont = New System.Drawing.Font("Consolas", 8.0!)
        Me.seUserNotes.LineNumberMarginVisible = True
        Me.seUserNotes.LineNumberMarginWidth = 30
        Me.seUserNotes.Location = New System.Drawing.Point(8, 153)
        Me.seUserNotes.Name = "seUserNotes"
        VisualStudio2005SyntaxEditorRenderer2.ResetAllPropertiesOnSystemColorChange = False
        Me.seUserNotes.Renderer = VisualStudio2005SyntaxEditorRenderer2
        Me.seUserNotes.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.None
        Me.seUserNotes.Size = New System.Drawing.Size(223, 39)
        Me.seUserNotes.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seUserNotes.TabIndex = 70
        Me.seUserNotes.Visible = False
        Me.seUserNotes.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'seVBUserNotes
        '
        Me.seVBUserNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seVBUserNotes.AutoScroll = True
        Document5.Language = Me.VbLanguage
        Document5.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Document5.ReadOnly = True
        Me.seVBUserNotes.Document = Document5
        Me.seVBUserNotes.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.seVBUserNotes.IndicatorMarginVisible = False
        Me.seVBUserNotes.LineNumberMarginFont = New System.Drawing.Font("Consolas", 8.0!)
        Me.seVBUserNotes.LineNumberMarginVisible = True
        Me.seVBUserNotes.LineNumberMarginWidth = 30
        Me.seVBUserNotes.Location = New System.Drawing.Point(8, 110)
        Me.seVBUserNotes.Name = "seVBUserNotes"
        VisualStudio2005SyntaxEditorRenderer3.ResetAllPropertiesOnSystemColorChange = False
        Me.seVBUserNotes.Renderer = VisualStudio2005SyntaxEditorRenderer3
        Me.seVBUserNotes.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.None
        Me.seVBUserNotes.Size = New System.Drawing.Size(223, 39)
        Me.seVBUserNotes.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seVBUserNotes.TabIndex = 69
        Me.seVBUserNotes.Visible = False
        Me.seVBUserNotes.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(122, 195)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel2.TabIndex = 4
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "View &file"
        Me.LinkLabel2.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(5, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(251, 44)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "You may add a user comment to note something that has been changed manually, as w" & _
            "ell as add descriptive comments to drive redrafting rules."
        Me.Label3.Visible = False
        '
        'LogTab
        '
        Me.LogTab.Controls.Add(Me.sc3)
        Me.LogTab.ImageIndex = 4
        Me.LogTab.Location = New System.Drawing.Point(4, 4)
        Me.LogTab.Name = "TabPage3"
        Me.LogTab.Size = New System.Drawing.Size(974, 208)
        Me.LogTab.TabIndex = 3
        Me.LogTab.Text = "Custom Rule Errors"
        Me.LogTab.UseVisualStyleBackColor = True
        '
        'sc3
        '
        Me.sc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc3.Location = New System.Drawing.Point(0, 0)
        Me.sc3.Name = "sc3"
        '
        'sc3.Panel1
        '
        Me.sc3.Panel1.Controls.Add(Me.InfoListView)
        '
        'sc3.Panel2
        '
        Me.sc3.Panel2.AutoScroll = True
        Me.sc3.Panel2.Controls.Add(Me.LabelSlot43)
        Me.sc3.Panel2.Controls.Add(Me.LinkLabel3)
        Me.sc3.Panel2.Controls.Add(Me.Label6)
        Me.sc3.Panel2.Controls.Add(Me.seCustomRuleVBUserNotes)
        Me.sc3.Panel2.Controls.Add(Me.Label5)
        Me.sc3.Panel2.Controls.Add(Me.seCustomRuleCSUserNotes)
        Me.sc3.Panel2.Controls.Add(Me.Label12)
        Me.sc3.Panel2.Controls.Add(Me.LinkLabel4)
        Me.sc3.Panel2.Controls.Add(Me.Label4)
        Me.sc3.Size = New System.Drawing.Size(974, 208)
        Me.sc3.SplitterDistance = 607
        Me.sc3.TabIndex = 2
        '
        'InfoListView
        '
        Me.InfoListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.InfoListView.ContextMenuStrip = Me.cmsRuleError
        Me.InfoListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoListView.EvenColor = System.Drawing.Color.White
        Me.InfoListView.FullRowSelect = True
        Me.InfoListView.GridLines = True
        Me.InfoListView.HideSelection = False
        Me.InfoListView.Location = New System.Drawing.Point(0, 0)
        Me.InfoListView.MultiSelect = False
        Me.InfoListView.Name = "lvCustomRuleConversionErrors"
        Me.InfoListView.OddColor = System.Drawing.Color.White
        Me.InfoListView.Size = New System.Drawing.Size(607, 208)
        Me.InfoListView.SmallImageList = Me.SmallImageList
        Me.InfoListView.TabIndex = 1
        Me.InfoListView.UseCompatibleStateImageBehavior = False
        Me.InfoListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Line Number"
        Me.ColumnHeader7.Width = 71
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Error Description"
        Me.ColumnHeader8.Width = 197
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Related Code"
        Me.ColumnHeader9.Width = 138
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Can be Ignored"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Input File"
        '
        'cmsRuleError
        '
        Me.cmsRuleError.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCreateVBRuleFromCSError, Me.miCreateCSRuleFromVBError, Me.CompilerErrorFixesLineMenuItem, Me.Separator15, Me.ErrorsMarkWorkedMenuItem, Me.ErrorsUnmarkWorkedMenuItem})
        Me.cmsRuleError.Name = "cms"
        Me.cmsRuleError.Size = New System.Drawing.Size(254, 120)
        '
        'miCreateVBRuleFromCSError
        '
        Me.miCreateVBRuleFromCSError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.miCreateVBRuleFromCSError.Name = "miCreateVBRuleFromCSError"
        Me.miCreateVBRuleFromCSError.Size = New System.Drawing.Size(253, 22)
        Me.miCreateVBRuleFromCSError.Text = "View error &details"
        '
        'miCreateCSRuleFromVBError
        '
        Me.miCreateCSRuleFromVBError.Name = "miCreateCSRuleFromVBError"
        Me.miCreateCSRuleFromVBError.Size = New System.Drawing.Size(253, 22)
        Me.miCreateCSRuleFromVBError.Text = "View &file"
        '
        'CompilerErrorFixesLineMenuItem
        '
        Me.CompilerErrorFixesLineMenuItem.Name = "CompilerErrorFixesLineMenuItem"
        Me.CompilerErrorFixesLineMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.CompilerErrorFixesLineMenuItem.Text = "CompilerErrorFixesLineMenuItem"
        Me.CompilerErrorFixesLineMenuItem.Visible = False
        '
        'Separator15
        '
        Me.Separator15.Name = "ToolStripSeparator4"
        Me.Separator15.Size = New System.Drawing.Size(250, 6)
        '
        'ErrorsMarkWorkedMenuItem
        '
        Me.ErrorsMarkWorkedMenuItem.Name = "miGoToRuleErrorTest"
        Me.ErrorsMarkWorkedMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ErrorsMarkWorkedMenuItem.Text = "View &report detail"
        '
        'ErrorsUnmarkWorkedMenuItem
        '
        Me.ErrorsUnmarkWorkedMenuItem.Name = "miEditCustomRule"
        Me.ErrorsUnmarkWorkedMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ErrorsUnmarkWorkedMenuItem.Text = "&Add User Comment"
        '
        'LabelSlot43
        '
        Me.LabelSlot43.BackColor = System.Drawing.Color.LightYellow
        Me.LabelSlot43.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSlot43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot43.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSlot43.ImageList = Me.SmallImageList
        Me.LabelSlot43.Location = New System.Drawing.Point(0, 0)
        Me.LabelSlot43.Name = "LabelSlot43"
        Me.LabelSlot43.Size = New System.Drawing.Size(363, 24)
        Me.LabelSlot43.TabIndex = 80
        Me.LabelSlot43.Text = "Custom Rule Errors:"
        Me.LabelSlot43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(5, 191)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(106, 13)
        Me.LinkLabel3.TabIndex = 76
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "View error &details"
        Me.LinkLabel3.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Output File:"
        Me.Label6.Visible = False
        '
        'seCustomRuleVBUserNotes
        '
        Me.seCustomRuleVBUserNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seCustomRuleVBUserNotes.AutoScroll = True
        Document6.Language = Me.VbLanguage
        Document6.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Document6.ReadOnly = True
        Me.seCustomRuleVBUserNotes.Document = Document6
        Me.seCustomRuleVBUserNotes.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.seCustomRuleVBUserNotes.IndicatorMarginVisible = False
        Me.seCustomRuleVBUserNotes.LineNumberMarginFont = New System.Drawing.Font("Consolas", 8.0!)
        Me.seCustomRuleVBUserNotes.LineNumberMarginVisible = True
        Me.seCustomRuleVBUserNotes.LineNumberMarginWidth = 30
        Me.seCustomRuleVBUserNotes.Location = New System.Drawing.Point(60, 105)
        Me.seCustomRuleVBUserNotes.Name = "seCustomRuleVBUserNotes"
        VisualStudio2005SyntaxEditorRenderer4.ResetAllPropertiesOnSystemColorChange = False
        Me.seCustomRuleVBUserNotes.Renderer = VisualStudio2005SyntaxEditorRenderer4
        Me.seCustomRuleVBUserNotes.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.None
        Me.seCustomRuleVBUserNotes.Size = New System.Drawing.Size(203, 39)
        Me.seCustomRuleVBUserNotes.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seCustomRuleVBUserNotes.TabIndex = 74
        Me.seCustomRuleVBUserNotes.Visible = False
        Me.seCustomRuleVBUserNotes.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Label16"
        Me.Label5.Visible = False
        '
        'seCustomRuleCSUserNotes
        '
        Me.seCustomRuleCSUserNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seCustomRuleCSUserNotes.AutoScroll = True
        Document7.Language = Me.CSharpLanguage
        Document7.Outlining.Mode = ActiproSoftware.SyntaxEditor.OutliningMode.Automatic
        Document7.ReadOnly = True
        Me.seCustomRuleCSUserNotes.Document = Document7
        Me.seCustomRuleCSUserNotes.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.seCustomRuleCSUserNotes.IndicatorMarginVisible = False
        Me.seCustomRuleCSUserNotes.LineNumberMarginFont = New System.Drawing.Font("Consolas", 8.0!)
        Me.seCustomRuleCSUserNotes.LineNumberMarginVisible = True
        Me.seCustomRuleCSUserNotes.LineNumberMarginWidth = 30
        Me.seCustomRuleCSUserNotes.Location = New System.Drawing.Point(8, 147)
        Me.seCustomRuleCSUserNotes.Name = "seCustomRuleCSUserNotes"
        VisualStudio2005SyntaxEditorRenderer5.ResetAllPropertiesOnSystemColorChange = False
        Me.seCustomRuleCSUserNotes.Renderer = VisualStudio2005SyntaxEditorRenderer5
        Me.seCustomRuleCSUserNotes.ScrollBarType = ActiproSoftware.SyntaxEditor.ScrollBarType.None
        Me.seCustomRuleCSUserNotes.Size = New System.Drawing.Size(203, 39)
        Me.seCustomRuleCSUserNotes.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.seCustomRuleCSUserNotes.TabIndex = 69
        Me.seCustomRuleCSUserNotes.Visible = False
        Me.seCustomRuleCSUserNotes.WordWrap = ActiproSoftware.SyntaxEditor.WordWrapType.Word
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(117, 191)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel4.TabIndex = 7
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "View &file"
        Me.LinkLabel4.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(5, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 60)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "You may add a user comment here.  You may also begin defining custom rules to aid" & _
            " the converter in converting code for this project."
        Me.Label4.Visible = False
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.MenuItemSlot26, Me.SaveMenuItem, Me.MenuItemSlot19, Me.MenuItemSlot44})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.Size = New System.Drawing.Size(982, 24)
        Me.MainMenu.TabIndex = 3
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot04, Me.MenuItemSlot05, Me.SeparatorSlot06, Me.MenuItemSlot07, Me.MenuItemSlot08, Me.SeparatorSlot09, Me.MenuItemSlot10, Me.MenuItemSlot11, Me.SeparatorSlot12, Me.MenuItemSlot13, Me.SeparatorSlot14, Me.CopyMenuItem})
        Me.FileMenuItem.Name = "miExit"
        Me.FileMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.FileMenuItem.Text = "&Close"
        '
        'SeparatorSlot06
        '
        Me.SeparatorSlot06.Name = "ToolStripSeparator13"
        Me.SeparatorSlot06.Size = New System.Drawing.Size(262, 6)
        '
        'SeparatorSlot09
        '
        Me.SeparatorSlot09.Name = "ToolStripSeparator14"
        Me.SeparatorSlot09.Size = New System.Drawing.Size(262, 6)
        '
        'SeparatorSlot12
        '
        Me.SeparatorSlot12.Name = "ToolStripSeparator15"
        Me.SeparatorSlot12.Size = New System.Drawing.Size(262, 6)
        '
        'SeparatorSlot14
        '
        Me.SeparatorSlot14.Name = "ToolStripSeparator16"
        Me.SeparatorSlot14.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItemSlot26
        '
        Me.MenuItemSlot26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot27, Me.MenuItemSlot28})
        Me.MenuItemSlot26.Name = "miToggleOptions"
        Me.MenuItemSlot26.Size = New System.Drawing.Size(50, 20)
        Me.MenuItemSlot26.Text = "&File"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitMenuItem, Me.MenuItemSlot15})
        Me.SaveMenuItem.Name = "miToggleToolbox"
        Me.SaveMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SaveMenuItem.Text = "F&ormat"
        '
        'MenuItemSlot19
        '
        Me.MenuItemSlot19.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot29, Me.SeparatorSlot30, Me.MenuItemSlot48, Me.MenuItemSlot49, Me.SeparatorSlot50, Me.MenuItemSlot31, Me.MenuItemSlot32, Me.MenuItemSlot33, Me.SeparatorSlot34, Me.MenuItemSlot35, Me.MenuItemSlot36, Me.MenuItemSlot37, Me.SeparatorSlot38, Me.MenuItemSlot39, Me.MenuItemSlot40})
        Me.MenuItemSlot19.Name = "miToggleStatusBar"
        Me.MenuItemSlot19.Size = New System.Drawing.Size(59, 20)
        Me.MenuItemSlot19.Text = "Debug"
        '
        'SeparatorSlot30
        '
        Me.SeparatorSlot30.Name = "ToolStripSeparator6"
        Me.SeparatorSlot30.Size = New System.Drawing.Size(246, 6)
        '
        'SeparatorSlot50
        '
        Me.SeparatorSlot50.Name = "miToggleConversionResults"
        Me.SeparatorSlot50.Size = New System.Drawing.Size(246, 6)
        '
        'SeparatorSlot34
        '
        Me.SeparatorSlot34.Name = "ToolStripSeparator22"
        Me.SeparatorSlot34.Size = New System.Drawing.Size(246, 6)
        '
        'SeparatorSlot38
        '
        Me.SeparatorSlot38.Name = "SeparatorSlot38"
        Me.SeparatorSlot38.Size = New System.Drawing.Size(246, 6)
        '
        'MenuItemSlot44
        '
        Me.MenuItemSlot44.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot45, Me.MenuItemSlot46, Me.MenuItemSlot47, Me.SeparatorSlot51, Me.EditNoteTypesMenuItem, Me.EditProblemTypesMenuItem, Me.EditCompilerErrorTypesMenuItem, Me.Separator16, Me.ShowMultiLineLambdasMenuItem, Me.VBCompilerErrorsMenuItem, Me.Separator17, Me.CompileExecutablesMenuItem})
        Me.MenuItemSlot44.Name = "miAbout"
        Me.MenuItemSlot44.Size = New System.Drawing.Size(50, 20)
        Me.MenuItemSlot44.Text = "Help"
        Me.MenuItemSlot44.Visible = False
        '
        'SeparatorSlot51
        '
        Me.SeparatorSlot51.Name = "SeparatorSlot51"
        Me.SeparatorSlot51.Size = New System.Drawing.Size(269, 6)
        '
        'Separator16
        '
        Me.Separator16.Name = "Separator16"
        Me.Separator16.Size = New System.Drawing.Size(269, 6)
        '
        'ShowMultiLineLambdasMenuItem
        '
        Me.ShowMultiLineLambdasMenuItem.Name = "ShowMultiLineLambdasMenuItem"
        Me.ShowMultiLineLambdasMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ShowMultiLineLambdasMenuItem.Text = "Show Multi-Line Lambdas"
        '
        'Separator17
        '
        Me.Separator17.Name = "Separator17"
        Me.Separator17.Size = New System.Drawing.Size(269, 6)
        '
        'CompileExecutablesMenuItem
        '
        Me.CompileExecutablesMenuItem.Name = "CompileExecutablesMenuItem"
        Me.CompileExecutablesMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.CompileExecutablesMenuItem.Text = "Compile Executables"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnVbLocatorTree, Me.tsbtnVbResultBreadcrumb, Me.ToolStripSeparator9, Me.tsbtnVbDifferenceNavigation, Me.tsbtnSynchCSScrolling, Me.ToolStripSeparator3, Me.tsmTypeConverter, Me.ToolStripSeparator1, Me.btnSynchOriginalToM, Me.btnSynchMToOriginal})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(982, 38)
        Me.ToolStrip5.TabIndex = 4
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslCustomRuleFile})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 696)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(982, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslCustomRuleFile
        '
        Me.tsslCustomRuleFile.Name = "tsslCustomRuleFile"
        Me.tsslCustomRuleFile.Size = New System.Drawing.Size(39, 17)
        Me.tsslCustomRuleFile.Text = "-None-"
        '
        'tsbtnVbLocatorTree
        '
        Me.tsbtnVbLocatorTree.Image = CType(resources.GetObject("tsbtnVbLocatorTree.Image"), System.Drawing.Image)
        Me.tsbtnVbLocatorTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnVbLocatorTree.Name = "tsbtnVbLocatorTree"
        Me.tsbtnVbLocatorTree.Size = New System.Drawing.Size(95, 35)
        Me.tsbtnVbLocatorTree.Text = "Procedures"
        Me.tsbtnVbLocatorTree.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnVbResultBreadcrumb
        '
        Me.tsbtnVbResultBreadcrumb.Image = CType(resources.GetObject("tsbtnVbResultBreadcrumb.Image"), System.Drawing.Image)
        Me.tsbtnVbResultBreadcrumb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnVbResultBreadcrumb.Name = "tsbtnVbResultBreadcrumb"
        Me.tsbtnVbResultBreadcrumb.Size = New System.Drawing.Size(85, 35)
        Me.tsbtnVbResultBreadcrumb.Text = "Location"
        Me.tsbtnVbResultBreadcrumb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnVbDifferenceNavigation
        '
        Me.tsbtnVbDifferenceNavigation.Image = CType(resources.GetObject("tsbtnVbDifferenceNavigation.Image"), System.Drawing.Image)
        Me.tsbtnVbDifferenceNavigation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnVbDifferenceNavigation.Name = "tsbtnVbDifferenceNavigation"
        Me.tsbtnVbDifferenceNavigation.Size = New System.Drawing.Size(119, 35)
        Me.tsbtnVbDifferenceNavigation.Text = "Differences"
        Me.tsbtnVbDifferenceNavigation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnSynchCSScrolling
        '
        Me.tsbtnSynchCSScrolling.Image = CType(resources.GetObject("tsbtnSynchCSScrolling.Image"), System.Drawing.Image)
        Me.tsbtnSynchCSScrolling.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSynchCSScrolling.Name = "tsbtnSynchCSScrolling"
        Me.tsbtnSynchCSScrolling.Size = New System.Drawing.Size(98, 35)
        Me.tsbtnSynchCSScrolling.Text = "Scrolling"
        Me.tsbtnSynchCSScrolling.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsmTypeConverter
        '
        Me.tsmTypeConverter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot01, Me.miTypeConverterVBExcelObject, Me.SeparatorSlot02, Me.miTypeConverterVBaseObject, Me.MenuItemSlot03, Me.SeparatorSlot20, Me.MenuItemSlot21, Me.MenuItemSlot22})
        Me.tsmTypeConverter.Image = CType(resources.GetObject("tsmTypeConverter.Image"), System.Drawing.Image)
        Me.tsmTypeConverter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmTypeConverter.Name = "tsmTypeConverter"
        Me.tsmTypeConverter.Size = New System.Drawing.Size(87, 35)
        Me.tsmTypeConverter.Text = "Convert Types"
        Me.tsmTypeConverter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuItemSlot01
        '
        Me.MenuItemSlot01.Image = CType(resources.GetObject("miTypeConverterC1Control.Image"), System.Drawing.Image)
        Me.MenuItemSlot01.Name = "miTypeConverterC1Control"
        Me.MenuItemSlot01.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot01.Text = "C1 Controls (VB6 to .Net)"
        '
        'miTypeConverterVBExcelObject
        '
        Me.miTypeConverterVBExcelObject.Image = CType(resources.GetObject("miTypeConverterVBExcelObject.Image"), System.Drawing.Image)
        Me.miTypeConverterVBExcelObject.Name = "miTypeConverterVBExcelObject"
        Me.miTypeConverterVBExcelObject.Size = New System.Drawing.Size(237, 22)
        Me.miTypeConverterVBExcelObject.Text = "Interop Excel Objects"
        '
        'SeparatorSlot02
        '
        Me.SeparatorSlot02.Name = "ToolStripSeparator35"
        Me.SeparatorSlot02.Size = New System.Drawing.Size(234, 6)
        '
        'miTypeConverterVBaseObject
        '
        Me.miTypeConverterVBaseObject.Checked = True
        Me.miTypeConverterVBaseObject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miTypeConverterVBaseObject.Image = CType(resources.GetObject("miTypeConverterVBaseObject.Image"), System.Drawing.Image)
        Me.miTypeConverterVBaseObject.Name = "miTypeConverterVBaseObject"
        Me.miTypeConverterVBaseObject.Size = New System.Drawing.Size(237, 22)
        Me.miTypeConverterVBaseObject.Text = "System.Object Types"
        '
        'MenuItemSlot03
        '
        Me.MenuItemSlot03.Image = CType(resources.GetObject("miTypeConverterVBStdControl.Image"), System.Drawing.Image)
        Me.MenuItemSlot03.Name = "miTypeConverterVBStdControl"
        Me.MenuItemSlot03.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot03.Text = "VB6 StdControls (VB6 to .Net)"
        '
        'SeparatorSlot20
        '
        Me.SeparatorSlot20.Name = "ToolStripSeparator36"
        Me.SeparatorSlot20.Size = New System.Drawing.Size(234, 6)
        '
        'MenuItemSlot21
        '
        Me.MenuItemSlot21.Image = CType(resources.GetObject("miTypeConverterVB6Object.Image"), System.Drawing.Image)
        Me.MenuItemSlot21.Name = "miTypeConverterVB6Object"
        Me.MenuItemSlot21.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot21.Text = "VB6 Object Types"
        '
        'MenuItemSlot22
        '
        Me.MenuItemSlot22.Image = CType(resources.GetObject("miTypeConverterVBNetObject.Image"), System.Drawing.Image)
        Me.MenuItemSlot22.Name = "miTypeConverterVBNetObject"
        Me.MenuItemSlot22.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot22.Text = "VB 2010 Object Types"
        '
        'btnSynchOriginalToM
        '
        Me.btnSynchOriginalToM.Image = CType(resources.GetObject("btnSynchOriginalToM.Image"), System.Drawing.Image)
        Me.btnSynchOriginalToM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSynchOriginalToM.Name = "btnSynchOriginalToM"
        Me.btnSynchOriginalToM.Size = New System.Drawing.Size(140, 35)
        Me.btnSynchOriginalToM.Text = "tsbtnConvertLeft"
        Me.btnSynchOriginalToM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSynchMToOriginal
        '
        Me.btnSynchMToOriginal.Image = CType(resources.GetObject("btnSynchMToOriginal.Image"), System.Drawing.Image)
        Me.btnSynchMToOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSynchMToOriginal.Name = "btnSynchMToOriginal"
        Me.btnSynchMToOriginal.Size = New System.Drawing.Size(87, 35)
        Me.btnSynchMToOriginal.Text = "tsbtnConvertRight"
        Me.btnSynchMToOriginal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveCSButton
        '
        Me.SaveCSButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveCSButton.Enabled = False
        Me.SaveCSButton.Image = CType(ImageResources.adm(), System.Drawing.Image)
        Me.SaveCSButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveCSButton.Name = "SaveCSButton"
        Me.SaveCSButton.Size = New System.Drawing.Size(23, 20)
        Me.SaveCSButton.Text = "Save C#"
        '
        'UndoCSButton
        '
        Me.UndoCSButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoCSButton.Enabled = False
        Me.UndoCSButton.Image = CType(resources.GetObject("UndoCSButton.Image"), System.Drawing.Image)
        Me.UndoCSButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UndoCSButton.Name = "UndoCSButton"
        Me.UndoCSButton.Size = New System.Drawing.Size(23, 20)
        Me.UndoCSButton.Text = "Undo"
        '
        'RedoCSButton
        '
        Me.RedoCSButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoCSButton.Enabled = False
        Me.RedoCSButton.Image = CType(resources.GetObject("RedoCSButton.Image"), System.Drawing.Image)
        Me.RedoCSButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RedoCSButton.Name = "RedoCSButton"
        Me.RedoCSButton.Size = New System.Drawing.Size(23, 20)
        Me.RedoCSButton.Text = "Redo"
        '
        'SaveVBButton
        '
        Me.SaveVBButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveVBButton.Enabled = False
        Me.SaveVBButton.Image = CType(ImageResources.adm(), System.Drawing.Image)
        Me.SaveVBButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveVBButton.Name = "SaveVBButton"
        Me.SaveVBButton.Size = New System.Drawing.Size(23, 20)
        Me.SaveVBButton.Text = "Save VB"
        '
        'UndoVBButton
        '
        Me.UndoVBButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoVBButton.Enabled = False
        Me.UndoVBButton.Image = CType(resources.GetObject("UndoVBButton.Image"), System.Drawing.Image)
        Me.UndoVBButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UndoVBButton.Name = "UndoVBButton"
        Me.UndoVBButton.Size = New System.Drawing.Size(23, 20)
        Me.UndoVBButton.Text = "Undo"
        '
        'RedoVBButton
        '
        Me.RedoVBButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoVBButton.Enabled = False
        Me.RedoVBButton.Image = CType(resources.GetObject("RedoVBButton.Image"), System.Drawing.Image)
        Me.RedoVBButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RedoVBButton.Name = "RedoVBButton"
        Me.RedoVBButton.Size = New System.Drawing.Size(23, 20)
        Me.RedoVBButton.Text = "Redo"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TitleLabel.ImageIndex = 6
        Me.TitleLabel.ImageList = Me.SmallImageList
        Me.TitleLabel.Location = New System.Drawing.Point(5, 28)
        Me.TitleLabel.Name = "Label8"
        Me.TitleLabel.Size = New System.Drawing.Size(130, 13)
        Me.TitleLabel.TabIndex = 2
        Me.TitleLabel.Text = "Module_1 Differences:"
        Me.TitleLabel.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.ImageIndex = 6
        Me.Label10.ImageList = Me.SmallImageList
        Me.Label10.Location = New System.Drawing.Point(5, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Label10"
        Me.Label10.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.ImageIndex = 5
        Me.Label12.ImageList = Me.SmallImageList
        Me.Label12.Location = New System.Drawing.Point(5, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Label12"
        Me.Label12.Visible = False
        '
        'MenuItemSlot04
        '
        Me.MenuItemSlot04.Image = CType(resources.GetObject("MenuItemSlot04.Image"), System.Drawing.Image)
        Me.MenuItemSlot04.Name = "MenuItemSlot04"
        Me.MenuItemSlot04.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot04.Text = "Procedures"
        '
        'MenuItemSlot05
        '
        Me.MenuItemSlot05.Image = CType(resources.GetObject("MenuItemSlot05.Image"), System.Drawing.Image)
        Me.MenuItemSlot05.Name = "MenuItemSlot05"
        Me.MenuItemSlot05.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot05.Text = "MenuItemSlot05"
        '
        'MenuItemSlot07
        '
        Me.MenuItemSlot07.Image = CType(resources.GetObject("MenuItemSlot07.Image"), System.Drawing.Image)
        Me.MenuItemSlot07.Name = "MenuItemSlot07"
        Me.MenuItemSlot07.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot07.Text = "Differences"
        '
        'MenuItemSlot08
        '
        Me.MenuItemSlot08.Image = CType(resources.GetObject("MenuItemSlot08.Image"), System.Drawing.Image)
        Me.MenuItemSlot08.Name = "MenuItemSlot08"
        Me.MenuItemSlot08.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot08.Text = "Scrolling"
        '
        'MenuItemSlot10
        '
        Me.MenuItemSlot10.Image = CType(resources.GetObject("MenuItemSlot10.Image"), System.Drawing.Image)
        Me.MenuItemSlot10.Name = "MenuItemSlot10"
        Me.MenuItemSlot10.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot10.Text = "MenuItemSlot10"
        '
        'MenuItemSlot11
        '
        Me.MenuItemSlot11.Image = CType(resources.GetObject("MenuItemSlot11.Image"), System.Drawing.Image)
        Me.MenuItemSlot11.Name = "MenuItemSlot11"
        Me.MenuItemSlot11.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot11.Text = "MenuItemSlot11"
        '
        'MenuItemSlot13
        '
        Me.MenuItemSlot13.Image = CType(resources.GetObject("MenuItemSlot13.Image"), System.Drawing.Image)
        Me.MenuItemSlot13.Name = "MenuItemSlot13"
        Me.MenuItemSlot13.Size = New System.Drawing.Size(265, 22)
        Me.MenuItemSlot13.Text = "MenuItemSlot13"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Image = CType(resources.GetObject("CopyMenuItem.Image"), System.Drawing.Image)
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.CopyMenuItem.Text = "Copy"
        '
        'MenuItemSlot27
        '
        Me.MenuItemSlot27.Image = CType(resources.GetObject("MenuItemSlot27.Image"), System.Drawing.Image)
        Me.MenuItemSlot27.Name = "MenuItemSlot27"
        Me.MenuItemSlot27.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.MenuItemSlot27.Size = New System.Drawing.Size(199, 22)
        Me.MenuItemSlot27.Text = "MenuItemSlot27"
        '
        'MenuItemSlot28
        '
        Me.MenuItemSlot28.Image = CType(resources.GetObject("MenuItemSlot28.Image"), System.Drawing.Image)
        Me.MenuItemSlot28.Name = "MenuItemSlot28"
        Me.MenuItemSlot28.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MenuItemSlot28.Size = New System.Drawing.Size(199, 22)
        Me.MenuItemSlot28.Text = "MenuItemSlot28"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.ExportMenuItem, Me.SeparatorSlot16, Me.MenuItemSlot17, Me.MenuItemSlot18, Me.SeparatorSlot23, Me.MenuItemSlot24, Me.MenuItemSlot25})
        Me.ExitMenuItem.Image = CType(resources.GetObject("ExitMenuItem.Image"), System.Drawing.Image)
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ExitMenuItem.Text = "Convert Types"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Image = CType(resources.GetObject("ViewMenuItem.Image"), System.Drawing.Image)
        Me.ViewMenuItem.Name = "ViewMenuItem"
        Me.ViewMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ViewMenuItem.Text = "C1 Controls (VB6 to .Net)"
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Image = CType(resources.GetObject("ExportMenuItem.Image"), System.Drawing.Image)
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ExportMenuItem.Text = "Interop Excel Objects"
        '
        'SeparatorSlot16
        '
        Me.SeparatorSlot16.Name = "SeparatorSlot16"
        Me.SeparatorSlot16.Size = New System.Drawing.Size(234, 6)
        '
        'MenuItemSlot17
        '
        Me.MenuItemSlot17.Checked = True
        Me.MenuItemSlot17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItemSlot17.Image = CType(resources.GetObject("MenuItemSlot17.Image"), System.Drawing.Image)
        Me.MenuItemSlot17.Name = "MenuItemSlot17"
        Me.MenuItemSlot17.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot17.Text = "System.Object Types"
        '
        'MenuItemSlot18
        '
        Me.MenuItemSlot18.Image = CType(resources.GetObject("MenuItemSlot18.Image"), System.Drawing.Image)
        Me.MenuItemSlot18.Name = "MenuItemSlot18"
        Me.MenuItemSlot18.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot18.Text = "VB6 StdControls (VB6 to .Net)"
        '
        'SeparatorSlot23
        '
        Me.SeparatorSlot23.Name = "SeparatorSlot23"
        Me.SeparatorSlot23.Size = New System.Drawing.Size(234, 6)
        '
        'MenuItemSlot24
        '
        Me.MenuItemSlot24.Image = CType(resources.GetObject("MenuItemSlot24.Image"), System.Drawing.Image)
        Me.MenuItemSlot24.Name = "MenuItemSlot24"
        Me.MenuItemSlot24.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot24.Text = "VB6 Object Types"
        '
        'MenuItemSlot25
        '
        Me.MenuItemSlot25.Image = CType(resources.GetObject("MenuItemSlot25.Image"), System.Drawing.Image)
        Me.MenuItemSlot25.Name = "MenuItemSlot25"
        Me.MenuItemSlot25.Size = New System.Drawing.Size(237, 22)
        Me.MenuItemSlot25.Text = "VB 2010 Object Types"
        '
        'MenuItemSlot15
        '
        Me.MenuItemSlot15.Image = CType(resources.GetObject("MenuItemSlot15.Image"), System.Drawing.Image)
        Me.MenuItemSlot15.Name = "MenuItemSlot15"
        Me.MenuItemSlot15.Size = New System.Drawing.Size(179, 22)
        Me.MenuItemSlot15.Text = "MenuItemSlot15"
        '
        'MenuItemSlot29
        '
        Me.MenuItemSlot29.Image = CType(ImageResources.adm(), System.Drawing.Image)
        Me.MenuItemSlot29.Name = "MenuItemSlot29"
        Me.MenuItemSlot29.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot29.Text = "MenuItemSlot29"
        '
        'MenuItemSlot48
        '
        Me.MenuItemSlot48.Image = CType(resources.GetObject("MenuItemSlot48.Image"), System.Drawing.Image)
        Me.MenuItemSlot48.Name = "MenuItemSlot48"
        Me.MenuItemSlot48.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot48.Text = "MenuItemSlot48"
        '
        'MenuItemSlot49
        '
        Me.MenuItemSlot49.Image = CType(resources.GetObject("MenuItemSlot49.Image"), System.Drawing.Image)
        Me.MenuItemSlot49.Name = "MenuItemSlot49"
        Me.MenuItemSlot49.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot49.Text = "MenuItemSlot49"
        '
        'MenuItemSlot31
        '
        Me.MenuItemSlot31.Image = CType(resources.GetObject("MenuItemSlot31.Image"), System.Drawing.Image)
        Me.MenuItemSlot31.Name = "MenuItemSlot31"
        Me.MenuItemSlot31.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot31.Text = "MenuItemSlot31"
        '
        'MenuItemSlot32
        '
        Me.MenuItemSlot32.Image = CType(resources.GetObject("MenuItemSlot32.Image"), System.Drawing.Image)
        Me.MenuItemSlot32.Name = "MenuItemSlot32"
        Me.MenuItemSlot32.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot32.Text = "MenuItemSlot32"
        '
        'MenuItemSlot33
        '
        Me.MenuItemSlot33.Image = CType(resources.GetObject("MenuItemSlot33.Image"), System.Drawing.Image)
        Me.MenuItemSlot33.Name = "MenuItemSlot33"
        Me.MenuItemSlot33.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot33.Text = "MenuItemSlot33"
        '
        'MenuItemSlot35
        '
        Me.MenuItemSlot35.Image = CType(resources.GetObject("MenuItemSlot35.Image"), System.Drawing.Image)
        Me.MenuItemSlot35.Name = "MenuItemSlot35"
        Me.MenuItemSlot35.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot35.Text = "MenuItemSlot35"
        '
        'MenuItemSlot36
        '
        Me.MenuItemSlot36.Image = CType(resources.GetObject("MenuItemSlot36.Image"), System.Drawing.Image)
        Me.MenuItemSlot36.Name = "MenuItemSlot36"
        Me.MenuItemSlot36.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot36.Text = "MenuItemSlot36"
        '
        'MenuItemSlot37
        '
        Me.MenuItemSlot37.Image = CType(resources.GetObject("MenuItemSlot37.Image"), System.Drawing.Image)
        Me.MenuItemSlot37.Name = "MenuItemSlot37"
        Me.MenuItemSlot37.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot37.Text = "MenuItemSlot37"
        '
        'MenuItemSlot39
        '
        Me.MenuItemSlot39.Image = CType(resources.GetObject("MenuItemSlot39.Image"), System.Drawing.Image)
        Me.MenuItemSlot39.Name = "MenuItemSlot39"
        Me.MenuItemSlot39.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot39.Text = "MenuItemSlot39"
        '
        'MenuItemSlot40
        '
        Me.MenuItemSlot40.Image = CType(resources.GetObject("MenuItemSlot40.Image"), System.Drawing.Image)
        Me.MenuItemSlot40.Name = "MenuItemSlot40"
        Me.MenuItemSlot40.Size = New System.Drawing.Size(249, 22)
        Me.MenuItemSlot40.Text = "MenuItemSlot40"
        '
        'MenuItemSlot45
        '
        Me.MenuItemSlot45.Image = CType(resources.GetObject("MenuItemSlot45.Image"), System.Drawing.Image)
        Me.MenuItemSlot45.Name = "MenuItemSlot45"
        Me.MenuItemSlot45.Size = New System.Drawing.Size(272, 22)
        Me.MenuItemSlot45.Text = "MenuItemSlot45"
        '
        'MenuItemSlot46
        '
        Me.MenuItemSlot46.Image = CType(resources.GetObject("MenuItemSlot46.Image"), System.Drawing.Image)
        Me.MenuItemSlot46.Name = "MenuItemSlot46"
        Me.MenuItemSlot46.Size = New System.Drawing.Size(272, 22)
        Me.MenuItemSlot46.Text = "MenuItemSlot46"
        '
        'MenuItemSlot47
        '
        Me.MenuItemSlot47.Image = CType(resources.GetObject("MenuItemSlot47.Image"), System.Drawing.Image)
        Me.MenuItemSlot47.Name = "MenuItemSlot47"
        Me.MenuItemSlot47.Size = New System.Drawing.Size(272, 22)
        Me.MenuItemSlot47.Text = "MenuItemSlot47"
        '
        'EditNoteTypesMenuItem
        '
        Me.EditNoteTypesMenuItem.Image = CType(resources.GetObject("EditNoteTypesMenuItem.Image"), System.Drawing.Image)
        Me.EditNoteTypesMenuItem.Name = "EditNoteTypesMenuItem"
        Me.EditNoteTypesMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EditNoteTypesMenuItem.Text = "Edit Note Types"
        '
        'EditProblemTypesMenuItem
        '
        Me.EditProblemTypesMenuItem.Image = CType(resources.GetObject("EditProblemTypesMenuItem.Image"), System.Drawing.Image)
        Me.EditProblemTypesMenuItem.Name = "EditProblemTypesMenuItem"
        Me.EditProblemTypesMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EditProblemTypesMenuItem.Text = "Edit Problem Types"
        '
        'EditCompilerErrorTypesMenuItem
        '
        Me.EditCompilerErrorTypesMenuItem.Image = CType(resources.GetObject("EditCompilerErrorTypesMenuItem.Image"), System.Drawing.Image)
        Me.EditCompilerErrorTypesMenuItem.Name = "EditCompilerErrorTypesMenuItem"
        Me.EditCompilerErrorTypesMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EditCompilerErrorTypesMenuItem.Text = "Edit Compiler Error Types"
        '
        'VBCompilerErrorsMenuItem
        '
        Me.VBCompilerErrorsMenuItem.Name = "VBCompilerErrorsMenuItem"
        Me.VBCompilerErrorsMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.VBCompilerErrorsMenuItem.Text = "VB Compiler Errors"
        '
        'frmProjectConversionResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(982, 718)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip5)
        Me.Controls.Add(Me.MainSplit)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmProjectConversionResults"
        Me.Text = "Project Conversion Results"
        Me.MainSplit.Panel1.ResumeLayout(False)
        Me.MainSplit.Panel2.ResumeLayout(False)
        Me.MainSplit.ResumeLayout(False)
        Me.ContentSplit.Panel1.ResumeLayout(False)
        Me.ContentSplit.Panel2.ResumeLayout(False)
        Me.ContentSplit.Panel2.PerformLayout()
        Me.ContentSplit.ResumeLayout(False)
        Me.LogSplit.Panel1.ResumeLayout(False)
        Me.LogSplit.Panel2.ResumeLayout(False)
        Me.LogSplit.Panel2.PerformLayout()
        Me.LogSplit.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        Me.SummaryPanel.PerformLayout()
        Me.CSToolStrip.ResumeLayout(False)
        Me.CSToolStrip.PerformLayout()
        Me.VBToolStrip.ResumeLayout(False)
        Me.VBToolStrip.PerformLayout()
        Me.ResultsTabs.ResumeLayout(False)
        Me.ProjectTab.ResumeLayout(False)
        Me.SummaryTab.ResumeLayout(False)
        Me.DetailSplit.Panel1.ResumeLayout(False)
        Me.DetailSplit.Panel2.ResumeLayout(False)
        Me.DetailSplit.Panel2.PerformLayout()
        Me.DetailSplit.ResumeLayout(False)
        Me.ccms.ResumeLayout(False)
        Me.DetailsTab.ResumeLayout(False)
        Me.sc4.Panel1.ResumeLayout(False)
        Me.sc4.Panel2.ResumeLayout(False)
        Me.sc4.Panel2.PerformLayout()
        Me.sc4.ResumeLayout(False)
        Me.cms.ResumeLayout(False)
        Me.LogTab.ResumeLayout(False)
        Me.sc3.Panel1.ResumeLayout(False)
        Me.sc3.Panel2.ResumeLayout(False)
        Me.sc3.Panel2.PerformLayout()
        Me.sc3.ResumeLayout(False)
        Me.cmsRuleError.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        '
        'Controls the form's code uses that the layout above lacks (created above)
        '
        Me.PrevProblemButton.Name = "PrevProblemButton"
        Me.PrevProblemButton.Text = "Previous"
        Me.NextProblemButton.Name = "NextProblemButton"
        Me.NextProblemButton.Text = "Next"
        Me.NextFileButton.Name = "NextFileButton"
        Me.NextFileButton.Text = "Next File"
        Me.ConvertIconButton.Name = "ConvertIconButton"
        Me.ConvertIconButton.Text = "Convert"
        Me.OutputIconButton.Name = "OutputIconButton"
        Me.OutputIconButton.Text = "Open C# Project"
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrevProblemButton, Me.NextProblemButton, Me.NextFileButton, Me.ConvertIconButton, Me.OutputIconButton})
        Me.OutputIconMenuItem.Name = "OutputIconMenuItem"
        Me.VerticalLeftViewItem.Name = "VerticalLeftViewItem"
        Me.HorizontalViewItem.Name = "HorizontalViewItem"
        Me.ProblemsViewItem.Name = "ProblemsViewItem"
        Me.NotesCaptionItem.Name = "NotesCaptionItem"
        Me.NotesOptionsItem.Name = "NotesOptionsItem"
        Me.NotesViewItem.Name = "NotesViewItem"
        Me.NotesFilterItem.Name = "NotesFilterItem"
        Me.NoteToolStripMenuItem.Name = "NoteToolStripMenuItem"
        Me.NotesCommandItem.Name = "NotesCommandItem"
        Me.SecondTitleLabel.AutoSize = True
        Me.SecondTitleLabel.Name = "SecondTitleLabel"
        Me.SecondTitleLabel.Visible = False
        Me.CSTitleLabel.AutoSize = True
        Me.CSTitleLabel.Name = "CSTitleLabel"
        Me.CSTitleLabel.Visible = False
        Me.SummaryPanel.Controls.Add(Me.SecondTitleLabel)
        Me.SummaryPanel.Controls.Add(Me.CSTitleLabel)
        Me.lbl46.Name = "lbl46"
        Me.spnFileWindows.Name = "spnFileWindows"
        Me.tpgScannedFiles.Name = "tpgScannedFiles"
        Me.lvwFileWindows.Name = "lvwFileWindows"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VbLanguage As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpLanguage As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents MainImageList As System.Windows.Forms.ImageList
    Friend WithEvents MainSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents ContentSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents LogSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents SourceEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ReportEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents CSToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents VBToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents EmptyLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectTree As System.Windows.Forms.TreeView
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents ResultsTabs As System.Windows.Forms.TabControl
    Friend WithEvents ProjectTab As System.Windows.Forms.TabPage
    Friend WithEvents ErrorListView As ReportListView.ReportListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SourceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TargetColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents MessageColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SummaryTab As System.Windows.Forms.TabPage
    Friend WithEvents DetailSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents WarningListView As ReportListView.ReportListView
    Friend WithEvents FileColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SeverityColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ccms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miRetry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miIgnore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProblemMarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProblemUnmarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelSlot41 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelViewErrorDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents seUserNote As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents HelpLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsTab As System.Windows.Forms.TabPage
    Friend WithEvents sc4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ResultsListView As ReportListView.ReportListView
    Friend WithEvents ElapsedColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CountColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PathColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents NoteColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotesMarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesUnmarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelSlot42 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents seUserNotes As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents seVBUserNotes As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LogTab As System.Windows.Forms.TabPage
    Friend WithEvents sc3 As System.Windows.Forms.SplitContainer
    Friend WithEvents InfoListView As ReportListView.ReportListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmsRuleError As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miCreateVBRuleFromCSError As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miCreateCSRuleFromVBError As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompilerErrorFixesLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ErrorsMarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorsUnmarkWorkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelSlot43 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents seCustomRuleVBUserNotes As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents seCustomRuleCSUserNotes As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot09 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSlot26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorSlot38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSlot44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowMultiLineLambdasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompileExecutablesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsslCustomRuleFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbtnVbLocatorTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnVbResultBreadcrumb As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnVbDifferenceNavigation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSynchCSScrolling As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmTypeConverter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemSlot01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTypeConverterVBExcelObject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miTypeConverterVBaseObject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSlot21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSynchOriginalToM As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSynchMToOriginal As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveCSButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndoCSButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoCSButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveVBButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndoVBButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoVBButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MenuItemSlot04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSlot17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorSlot23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSlot24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot49 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot45 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSlot47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditNoteTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditProblemTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCompilerErrorTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VBCompilerErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevProblemButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextProblemButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextFileButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConvertIconButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OutputIconButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OutputIconMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticalLeftViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProblemsViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesCaptionItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesOptionsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesFilterItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesCommandItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondTitleLabel As System.Windows.Forms.Label
    Friend WithEvents CSTitleLabel As System.Windows.Forms.Label
    Friend WithEvents lbl46 As System.Windows.Forms.Label
    Friend WithEvents spnFileWindows As System.Windows.Forms.Label
    Friend WithEvents tpgScannedFiles As System.Windows.Forms.TabPage
    Friend WithEvents lvwFileWindows As ReportListView.ReportListView
End Class
