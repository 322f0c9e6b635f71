Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem
        Me.JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnFindReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.GetFlowLayoutPanel01 = New System.Windows.Forms.FlowLayoutPanel
        Me.HighlightPanel1 = New HighlightPanel.HighlightPanel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HighlightPanel7 = New HighlightPanel.HighlightPanel
        Me.HighlightView = New HighlightPanel.HighlightPanel
        Me.HighlightPanel9 = New HighlightPanel.HighlightPanel
        Me.HighlightPanel3 = New HighlightPanel.HighlightPanel
        Me.HighlightPanel4 = New HighlightPanel.HighlightPanel
        Me.DetailPanel = New System.Windows.Forms.Panel
        Me.ResultsPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.ResultLabel = New System.Windows.Forms.Label
        Me.ResultCountLabel = New System.Windows.Forms.Label
        Me.ThumbnailBox = New System.Windows.Forms.PictureBox
        Me.ResultTitleLabel = New System.Windows.Forms.Label
        Me.ResultPathLabel = New System.Windows.Forms.Label
        Me.ResultSizeLabel = New System.Windows.Forms.Label
        Me.ResultDateLabel = New System.Windows.Forms.Label
        Me.ResultTypeLabel = New System.Windows.Forms.Label
        Me.ResultOwnerLabel = New System.Windows.Forms.Label
        Me.ResultStatusLabel = New System.Windows.Forms.Label
        Me.ResultNoteLabel = New System.Windows.Forms.Label
        Me.HelpLink = New System.Windows.Forms.LinkLabel
        Me.HelpLabel = New System.Windows.Forms.Label
        Me.SupportLink = New System.Windows.Forms.LinkLabel
        Me.GetPanel01 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel05 = New System.Windows.Forms.Label
        Me.GetLabel33 = New System.Windows.Forms.Label
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.GetLabel02 = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.GetLabel04 = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.GetLabel03 = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.AuthorLabel = New System.Windows.Forms.Label
        Me.GetLinkLabel02 = New System.Windows.Forms.LinkLabel
        Me.DateLabel = New System.Windows.Forms.Label
        Me.GetLinkLabel01 = New System.Windows.Forms.LinkLabel
        Me.GetPanel03 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel03 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel12 = New System.Windows.Forms.Label
        Me.GetLabel18 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel04 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox03 = New System.Windows.Forms.PictureBox
        Me.GetLabel19 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel02 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLinkLabel05 = New System.Windows.Forms.LinkLabel
        Me.GetLabel16 = New System.Windows.Forms.Label
        Me.GetLinkLabel04 = New System.Windows.Forms.LinkLabel
        Me.GetLabel17 = New System.Windows.Forms.Label
        Me.GetLinkLabel06 = New System.Windows.Forms.LinkLabel
        Me.GetPanel05 = New System.Windows.Forms.Panel
        Me.ToolbarPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel13 = New System.Windows.Forms.Label
        Me.OwnerLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.GetPictureBox04 = New System.Windows.Forms.PictureBox
        Me.HintLabel = New System.Windows.Forms.Label
        Me.GetLabel14 = New System.Windows.Forms.Label
        Me.GetPanel02 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel05 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel08 = New System.Windows.Forms.Label
        Me.GetLabel25 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel06 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox02 = New System.Windows.Forms.PictureBox
        Me.GetLabel26 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel07 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel07 = New System.Windows.Forms.Label
        Me.GetLabel20 = New System.Windows.Forms.Label
        Me.GetLabel06 = New System.Windows.Forms.Label
        Me.GetLabel21 = New System.Windows.Forms.Label
        Me.GetLabel10 = New System.Windows.Forms.Label
        Me.GetLabel22 = New System.Windows.Forms.Label
        Me.GetLabel09 = New System.Windows.Forms.Label
        Me.GetLabel23 = New System.Windows.Forms.Label
        Me.GetLabel11 = New System.Windows.Forms.Label
        Me.GetLabel24 = New System.Windows.Forms.Label
        Me.GetLinkLabel03 = New System.Windows.Forms.LinkLabel
        Me.GetPanel06 = New System.Windows.Forms.Panel
        Me.ContentPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel01 = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.GetPictureBox05 = New System.Windows.Forms.PictureBox
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.GetLabel34 = New System.Windows.Forms.Label
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.GetLabel35 = New System.Windows.Forms.Label
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.GetLabel36 = New System.Windows.Forms.Label
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.GetLabel37 = New System.Windows.Forms.Label
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.GetLabel15 = New System.Windows.Forms.Label
        Me.PathLabel = New System.Windows.Forms.Label
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.GetLinkLabel07 = New System.Windows.Forms.LinkLabel
        Me.TypeLabel = New System.Windows.Forms.Label
        Me.GetLinkLabel08 = New System.Windows.Forms.LinkLabel
        Me.GetPanel07 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel08 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel38 = New System.Windows.Forms.Label
        Me.GetLabel27 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel09 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox06 = New System.Windows.Forms.PictureBox
        Me.GetLabel28 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel39 = New System.Windows.Forms.Label
        Me.GetLabel29 = New System.Windows.Forms.Label
        Me.GetLabel40 = New System.Windows.Forms.Label
        Me.GetLabel30 = New System.Windows.Forms.Label
        Me.GetLabel41 = New System.Windows.Forms.Label
        Me.GetLabel31 = New System.Windows.Forms.Label
        Me.GetLinkLabel09 = New System.Windows.Forms.LinkLabel
        Me.GetLabel32 = New System.Windows.Forms.Label
        Me.GetLinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.GetPanel04 = New System.Windows.Forms.Panel
        Me.GetLabel42 = New System.Windows.Forms.Label
        Me.GetLinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.GetLabel43 = New System.Windows.Forms.Label
        Me.GetLabel44 = New System.Windows.Forms.Label
        Me.GetLabel45 = New System.Windows.Forms.Label
        Me.GetLabel46 = New System.Windows.Forms.Label
        Me.GetLabel47 = New System.Windows.Forms.Label
        Me.GetHelpProvider01 = New System.Windows.Forms.HelpProvider
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.GetFlowLayoutPanel01.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.ResultsPanel.SuspendLayout()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel01.SuspendLayout()
        Me.GetFlowLayoutPanel11.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel03.SuspendLayout()
        Me.GetFlowLayoutPanel03.SuspendLayout()
        Me.GetFlowLayoutPanel04.SuspendLayout()
        CType(Me.GetPictureBox03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel02.SuspendLayout()
        Me.GetPanel05.SuspendLayout()
        Me.ToolbarPanel.SuspendLayout()
        CType(Me.GetPictureBox04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel02.SuspendLayout()
        Me.GetFlowLayoutPanel05.SuspendLayout()
        Me.GetFlowLayoutPanel06.SuspendLayout()
        CType(Me.GetPictureBox02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel07.SuspendLayout()
        Me.GetPanel06.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        CType(Me.GetPictureBox05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel07.SuspendLayout()
        Me.GetFlowLayoutPanel08.SuspendLayout()
        Me.GetFlowLayoutPanel09.SuspendLayout()
        CType(Me.GetPictureBox06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel10.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 796)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1403, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnEdit, Me.mnFind, Me.ToolsMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1403, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JToolStripMenuItem})
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Size = New System.Drawing.Size(37, 20)
        Me.mnFile.Text = "&File"
        '
        'JToolStripMenuItem
        '
        Me.JToolStripMenuItem.Image = ImageResources.icon_save_project_16x16
        Me.JToolStripMenuItem.Name = "JToolStripMenuItem"
        Me.JToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.JToolStripMenuItem.Text = "Save Project"
        '
        'mnEdit
        '
        Me.mnEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ViewMenuItem, Me.ViewSeparator, Me.FileMenu, Me.ToolsSeparator, Me.ToolStripMenuItem3})
        Me.mnEdit.Name = "mnEdit"
        Me.mnEdit.Size = New System.Drawing.Size(61, 20)
        Me.mnEdit.Text = "&Project"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject(StringResources.GetString(729977570)), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = StringResources.GetString(729977565)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem1.Text = StringResources.GetString(729977398)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject(StringResources.GetString(729977368)), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = StringResources.GetString(729977411)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem2.Text = StringResources.GetString(729977276)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Image = ImageResources.Data_Context_Properties
        Me.ViewMenuItem.Name = StringResources.GetString(729977244)
        Me.ViewMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ViewMenuItem.Text = StringResources.GetString(729977316)
        '
        'ViewSeparator
        '
        Me.ViewSeparator.Name = StringResources.GetString(729977309)
        Me.ViewSeparator.Size = New System.Drawing.Size(251, 6)
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveAsMenuItem, Me.CloseMenuItem, Me.ExitMenuItem, Me.FileSeparator, Me.EditMenuItem})
        Me.FileMenu.Image = ImageResources.ProjectMenuImage
        Me.FileMenu.Name = StringResources.GetString(729977146)
        Me.FileMenu.Size = New System.Drawing.Size(254, 22)
        Me.FileMenu.Text = StringResources.GetString(729977107)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = StringResources.GetString(729977204)
        Me.OpenMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.OpenMenuItem.Text = StringResources.GetString(729977172)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = StringResources.GetString(729976996)
        Me.SaveMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SaveMenuItem.Text = StringResources.GetString(729976964)
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = StringResources.GetString(729976980)
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SaveAsMenuItem.Text = StringResources.GetString(729977076)
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Name = StringResources.GetString(729977028)
        Me.CloseMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.CloseMenuItem.Text = StringResources.GetString(729976868)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = StringResources.GetString(729976884)
        Me.ExitMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ExitMenuItem.Text = StringResources.GetString(729976852)
        '
        'FileSeparator
        '
        Me.FileSeparator.Name = StringResources.GetString(729976932)
        Me.FileSeparator.Size = New System.Drawing.Size(117, 6)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = StringResources.GetString(729976898)
        Me.EditMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.EditMenuItem.Text = StringResources.GetString(729978796)
        '
        'ToolsSeparator
        '
        Me.ToolsSeparator.Name = StringResources.GetString(729978814)
        Me.ToolsSeparator.Size = New System.Drawing.Size(251, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject(StringResources.GetString(729978779)), System.Drawing.Image)
        Me.ToolStripMenuItem3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem3.Name = StringResources.GetString(729978868)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem3.Text = StringResources.GetString(729978659)
        '
        'mnFind
        '
        Me.mnFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFindReplace, Me.ToolStripMenuItem4, Me.ToolStripSeparator1, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripSeparator2, Me.ToolStripMenuItem7, Me.ToolStripSeparator3, Me.ToolStripMenuItem8})
        Me.mnFind.Name = "mnFind"
        Me.mnFind.Size = New System.Drawing.Size(44, 20)
        Me.mnFind.Text = "&Edit"
        '
        'mnFindReplace
        '
        Me.mnFindReplace.Image = ImageResources.LiveFind
        Me.mnFindReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnFindReplace.Name = "mnFindReplace"
        Me.mnFindReplace.Size = New System.Drawing.Size(233, 22)
        Me.mnFindReplace.Text = "Find and Replace a Word"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = ImageResources.EditMenuImage1
        Me.ToolStripMenuItem4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem4.Name = StringResources.GetString(729978707)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem4.Text = StringResources.GetString(729978535)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringResources.GetString(729949692)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject(StringResources.GetString(729978549)), System.Drawing.Image)
        Me.ToolStripMenuItem5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem5.Name = StringResources.GetString(729978616)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem5.Text = StringResources.GetString(729978409)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = ImageResources.EditMenuImage2
        Me.ToolStripMenuItem6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem6.Name = StringResources.GetString(729978426)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem6.Text = StringResources.GetString(729978397)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringResources.GetString(729978492)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = ImageResources.EditMenuImage3
        Me.ToolStripMenuItem7.Name = StringResources.GetString(729978458)
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem7.Text = StringResources.GetString(729978299)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = StringResources.GetString(729978242)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(230, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = ImageResources.EditMenuImage4
        Me.ToolStripMenuItem8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem8.Name = StringResources.GetString(729978344)
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem8.Text = StringResources.GetString(729978330)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsMenuItem, Me.HelpMenuItem, Me.AboutMenuItem, Me.AboutSeparator, Me.UpdateMenuItem, Me.ExportMenuItem, Me.PrintMenuItem, Me.ToolStripSeparator4, Me.ToolStripMenuItem9, Me.ToolStripMenuItem12, Me.ToolStripSeparator5, Me.ToolStripMenuItem13, Me.ToolStripMenuItem16, Me.ToolStripMenuItem21, Me.ToolStripSeparator6, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripSeparator7, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripSeparator8, Me.ToolStripMenuItem27})
        Me.ToolsMenuItem.Name = StringResources.GetString(729978175)
        Me.ToolsMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ToolsMenuItem.Text = StringResources.GetString(729978136)
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Image = CType(resources.GetObject(StringResources.GetString(729978218)), System.Drawing.Image)
        Me.OptionsMenuItem.Name = StringResources.GetString(729978183)
        Me.OptionsMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.OptionsMenuItem.Text = StringResources.GetString(729978042)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Image = CType(resources.GetObject(StringResources.GetString(729977996)), System.Drawing.Image)
        Me.HelpMenuItem.Name = StringResources.GetString(729978110)
        Me.HelpMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.HelpMenuItem.Text = StringResources.GetString(729987344)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Image = CType(resources.GetObject(StringResources.GetString(729978070)), System.Drawing.Image)
        Me.AboutMenuItem.Name = StringResources.GetString(729977882)
        Me.AboutMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.AboutMenuItem.Text = StringResources.GetString(729959610)
        '
        'AboutSeparator
        '
        Me.AboutSeparator.Name = StringResources.GetString(729977972)
        Me.AboutSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Name = StringResources.GetString(729977938)
        Me.UpdateMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.UpdateMenuItem.Text = StringResources.GetString(729979787)
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = StringResources.GetString(729979797)
        Me.ExportMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.ExportMenuItem.Text = StringResources.GetString(729979895)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = StringResources.GetString(729979691)
        Me.PrintMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.PrintMenuItem.Text = StringResources.GetString(729979655)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = StringResources.GetString(729979745)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(280, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11})
        Me.ToolStripMenuItem9.Name = StringResources.GetString(729979727)
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem9.Text = StringResources.GetString(729979729)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.CheckOnClick = True
        Me.ToolStripMenuItem10.Name = StringResources.GetString(729979556)
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripMenuItem10.Text = StringResources.GetString(729979521)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.CheckOnClick = True
        Me.ToolStripMenuItem11.Name = StringResources.GetString(729979549)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripMenuItem11.Text = StringResources.GetString(729979641)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = StringResources.GetString(729979636)
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem12.Text = StringResources.GetString(729979437)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = StringResources.GetString(729979417)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(280, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ToolStripMenuItem13.Image = ImageResources.ToolsMenuImage1
        Me.ToolStripMenuItem13.Name = StringResources.GetString(729979495)
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem13.Text = StringResources.GetString(729979481)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = ImageResources.ToolsMenuImage1
        Me.ToolStripMenuItem14.Name = StringResources.GetString(729979298)
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem14.Text = StringResources.GetString(729979270)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = ImageResources.ToolsMenuImage2
        Me.ToolStripMenuItem15.Name = StringResources.GetString(729979370)
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem15.Text = StringResources.GetString(729979343)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20})
        Me.ToolStripMenuItem16.Name = StringResources.GetString(729979356)
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem16.Text = StringResources.GetString(729979144)
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.CheckOnClick = True
        Me.ToolStripMenuItem17.Name = StringResources.GetString(729979242)
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem17.Text = StringResources.GetString(729979210)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.CheckOnClick = True
        Me.ToolStripMenuItem18.Name = StringResources.GetString(729979050)
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem18.Text = StringResources.GetString(729979018)
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.CheckOnClick = True
        Me.ToolStripMenuItem19.Name = StringResources.GetString(729979114)
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem19.Text = StringResources.GetString(729979082)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.CheckOnClick = True
        Me.ToolStripMenuItem20.Name = StringResources.GetString(729978922)
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem20.Text = StringResources.GetString(729978890)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = StringResources.GetString(729978986)
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem21.Text = StringResources.GetString(729978953)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = StringResources.GetString(729980840)
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(280, 6)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = StringResources.GetString(729980854)
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem22.Text = StringResources.GetString(729980817)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = StringResources.GetString(729980878)
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem23.Text = StringResources.GetString(729971511)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = StringResources.GetString(729980729)
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(280, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = StringResources.GetString(729980679)
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem24.Text = StringResources.GetString(729980783)
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = StringResources.GetString(729980785)
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem25.Text = StringResources.GetString(729981776)
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = StringResources.GetString(729980590)
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem26.Text = StringResources.GetString(729980548)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = StringResources.GetString(729980662)
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(280, 6)
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = StringResources.GetString(729980627)
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(283, 22)
        Me.ToolStripMenuItem27.Text = StringResources.GetString(729947906)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 75)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.BlendPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DetailPanel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel01)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel03)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel05)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel02)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel06)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GetPanel07)
        Me.SplitContainer1.Size = New System.Drawing.Size(1403, 718)
        Me.SplitContainer1.SplitterDistance = 302
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 4
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control)
        Me.BlendPanel1.Controls.Add(Me.GetFlowLayoutPanel01)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(302, 718)
        Me.BlendPanel1.TabIndex = 0
        '
        'GetFlowLayoutPanel01
        '
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightPanel1)
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightPanel7)
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightView)
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightPanel9)
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightPanel3)
        Me.GetFlowLayoutPanel01.Controls.Add(Me.HighlightPanel4)
        Me.GetFlowLayoutPanel01.Dock = System.Windows.Forms.DockStyle.Left
        Me.GetFlowLayoutPanel01.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel01.Location = New System.Drawing.Point(0, 0)
        Me.GetFlowLayoutPanel01.Name = "FlowLayoutPanel3"
        Me.GetFlowLayoutPanel01.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.GetFlowLayoutPanel01.Size = New System.Drawing.Size(301, 718)
        Me.GetFlowLayoutPanel01.TabIndex = 19
        '
        'HighlightPanel1
        '
        Me.HighlightPanel1.Clicked = False
        Me.HighlightPanel1.DescColor = System.Drawing.Color.Black
        Me.HighlightPanel1.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel1.Description = "Sample REX"
        Me.HighlightPanel1.HighlightColor = System.Drawing.Color.White
        Me.HighlightPanel1.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel1.Icon = CType(resources.GetObject("HighlightPanel1.Icon"), System.Drawing.Image)
        Me.HighlightPanel1.IconImageIndex = 27
        Me.HighlightPanel1.IconImageList = Me.ImageList1
        Me.HighlightPanel1.Location = New System.Drawing.Point(3, 8)
        Me.HighlightPanel1.Name = "HighlightPanel1"
        Me.HighlightPanel1.RelatedPanels = Nothing
        Me.HighlightPanel1.Size = New System.Drawing.Size(296, 56)
        Me.HighlightPanel1.TabIndex = 18
        Me.HighlightPanel1.Tag = "Diff2Merge"
        Me.HighlightPanel1.Title = "Sample REX Language Rule Python as String REX."
        Me.HighlightPanel1.TitleColor = System.Drawing.Color.Navy
        Me.HighlightPanel1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ImageList1.Images.SetKeyName(25, "circle_blue.png")
        Me.ImageList1.Images.SetKeyName(26, "00_Data_Node.png")
        Me.ImageList1.Images.SetKeyName(27, "06_Component_Root.png")
        Me.ImageList1.Images.SetKeyName(28, "56_W.png")
        Me.ImageList1.Images.SetKeyName(29, "User_Group_16x32.png")
        Me.ImageList1.Images.SetKeyName(30, "layer.png")
        '
        'HighlightPanel7
        '
        Me.HighlightPanel7.Clicked = False
        Me.HighlightPanel7.DescColor = System.Drawing.Color.Black
        Me.HighlightPanel7.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel7.Description = "Sample Classes C#."
        Me.HighlightPanel7.HighlightColor = System.Drawing.Color.White
        Me.HighlightPanel7.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel7.Icon = CType(resources.GetObject("HighlightPanel7.Icon"), System.Drawing.Image)
        Me.HighlightPanel7.IconImageIndex = 28
        Me.HighlightPanel7.IconImageList = Me.ImageList1
        Me.HighlightPanel7.Location = New System.Drawing.Point(3, 70)
        Me.HighlightPanel7.Name = "HighlightPanel7"
        Me.HighlightPanel7.RelatedPanels = Nothing
        Me.HighlightPanel7.Size = New System.Drawing.Size(296, 68)
        Me.HighlightPanel7.TabIndex = 19
        Me.HighlightPanel7.Tag = "Collaboration"
        Me.HighlightPanel7.Title = "Sample C#."
        Me.HighlightPanel7.TitleColor = System.Drawing.Color.Navy
        Me.HighlightPanel7.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'HighlightView
        '
        Me.HighlightView.Clicked = False
        Me.HighlightView.DescColor = System.Drawing.Color.Black
        Me.HighlightView.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.HighlightView.Description = "Binary code comparison for a specific version. Diff or view orphan binaries on a" & _
            " specific version."
        Me.HighlightView.HighlightColor = System.Drawing.Color.LightYellow
        Me.HighlightView.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.HighlightView.Icon = ImageResources.Data_Context_Properties
        Me.HighlightView.IconImageIndex = 0
        Me.HighlightView.IconImageList = Nothing
        Me.HighlightView.Location = New System.Drawing.Point(3, 144)
        Me.HighlightView.Name = "HighlightPanel2"
        Me.HighlightView.RelatedPanels = Nothing
        Me.HighlightView.Size = New System.Drawing.Size(298, 43)
        Me.HighlightView.TabIndex = 23
        Me.HighlightView.Tag = "Binary View"
        Me.HighlightView.Title = "Testing Generator"
        Me.HighlightView.TitleColor = System.Drawing.Color.Navy
        Me.HighlightView.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'HighlightPanel9
        '
        Me.HighlightPanel9.Clicked = False
        Me.HighlightPanel9.DescColor = System.Drawing.Color.Black
        Me.HighlightPanel9.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel9.Description = "Run Jasmine.NET or Run Jasmine.JS"
        Me.HighlightPanel9.HighlightColor = System.Drawing.Color.White
        Me.HighlightPanel9.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel9.Icon = CType(resources.GetObject("HighlightPanel9.Icon"), System.Drawing.Image)
        Me.HighlightPanel9.IconImageIndex = 26
        Me.HighlightPanel9.IconImageList = Me.ImageList1
        Me.HighlightPanel9.Location = New System.Drawing.Point(3, 193)
        Me.HighlightPanel9.Name = "HighlightPanel9"
        Me.HighlightPanel9.RelatedPanels = Nothing
        Me.HighlightPanel9.Size = New System.Drawing.Size(296, 56)
        Me.HighlightPanel9.TabIndex = 20
        Me.HighlightPanel9.Tag = "Sequence Data"
        Me.HighlightPanel9.Title = "Language Jasmine"
        Me.HighlightPanel9.TitleColor = System.Drawing.Color.Navy
        Me.HighlightPanel9.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'HighlightPanel3
        '
        Me.HighlightPanel3.Clicked = False
        Me.HighlightPanel3.DescColor = System.Drawing.Color.Black
        Me.HighlightPanel3.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel3.Description = "Sample Lib VB.NET  To C#."
        Me.HighlightPanel3.HighlightColor = System.Drawing.Color.White
        Me.HighlightPanel3.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel3.Icon = CType(resources.GetObject("HighlightPanel3.Icon"), System.Drawing.Image)
        Me.HighlightPanel3.IconImageIndex = 29
        Me.HighlightPanel3.IconImageList = Me.ImageList1
        Me.HighlightPanel3.Location = New System.Drawing.Point(3, 255)
        Me.HighlightPanel3.Name = "HighlightPanel3"
        Me.HighlightPanel3.RelatedPanels = Nothing
        Me.HighlightPanel3.Size = New System.Drawing.Size(296, 43)
        Me.HighlightPanel3.TabIndex = 21
        Me.HighlightPanel3.Tag = "User Activity"
        Me.HighlightPanel3.Title = "&Edit"
        Me.HighlightPanel3.TitleColor = System.Drawing.Color.Navy
        Me.HighlightPanel3.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'HighlightPanel4
        '
        Me.HighlightPanel4.Clicked = False
        Me.HighlightPanel4.DescColor = System.Drawing.Color.Black
        Me.HighlightPanel4.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel4.Description = "View the source code of the program, svn diff and perform svn update if u want t" & _
            "o resolve the diff."
        Me.HighlightPanel4.HighlightColor = System.Drawing.Color.White
        Me.HighlightPanel4.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighlightPanel4.Icon = CType(resources.GetObject("HighlightPanel4.Icon"), System.Drawing.Image)
        Me.HighlightPanel4.IconImageIndex = 30
        Me.HighlightPanel4.IconImageList = Me.ImageList1
        Me.HighlightPanel4.Location = New System.Drawing.Point(3, 304)
        Me.HighlightPanel4.Name = "HighlightPanel4"
        Me.HighlightPanel4.RelatedPanels = Nothing
        Me.HighlightPanel4.Size = New System.Drawing.Size(296, 56)
        Me.HighlightPanel4.TabIndex = 22
        Me.HighlightPanel4.Tag = "Version Context"
        Me.HighlightPanel4.Title = "Action Log File"
        Me.HighlightPanel4.TitleColor = System.Drawing.Color.Navy
        Me.HighlightPanel4.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'DetailPanel
        '
        Me.DetailPanel.BackColor = System.Drawing.Color.White
        Me.DetailPanel.Controls.Add(Me.ResultsPanel)
        Me.DetailPanel.Location = New System.Drawing.Point(75, 279)
        Me.DetailPanel.Name = StringResources.GetString(729973013)
        Me.DetailPanel.Size = New System.Drawing.Size(197, 107)
        Me.DetailPanel.TabIndex = 7
        '
        'ResultsPanel
        '
        Me.ResultsPanel.AutoSize = True
        Me.ResultsPanel.Controls.Add(Me.ResultLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultCountLabel)
        Me.ResultsPanel.Controls.Add(Me.ThumbnailBox)
        Me.ResultsPanel.Controls.Add(Me.ResultTitleLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultPathLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultSizeLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultDateLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultTypeLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultOwnerLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultStatusLabel)
        Me.ResultsPanel.Controls.Add(Me.ResultNoteLabel)
        Me.ResultsPanel.Controls.Add(Me.HelpLink)
        Me.ResultsPanel.Controls.Add(Me.HelpLabel)
        Me.ResultsPanel.Controls.Add(Me.SupportLink)
        Me.ResultsPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ResultsPanel.Location = New System.Drawing.Point(13, 13)
        Me.ResultsPanel.Name = StringResources.GetString(729973110)
        Me.ResultsPanel.Size = New System.Drawing.Size(593, 356)
        Me.ResultsPanel.TabIndex = 17
        Me.ResultsPanel.WrapContents = False
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabel.ForeColor = System.Drawing.Color.Navy
        Me.ResultLabel.Location = New System.Drawing.Point(3, 0)
        Me.ResultLabel.Name = StringResources.GetString(729954417)
        Me.ResultLabel.Size = New System.Drawing.Size(346, 20)
        Me.ResultLabel.TabIndex = 0
        Me.ResultLabel.Text = StringResources.GetString(729973086)
        '
        'ResultCountLabel
        '
        Me.ResultCountLabel.AutoSize = True
        Me.ResultCountLabel.Location = New System.Drawing.Point(3, 20)
        Me.ResultCountLabel.Name = StringResources.GetString(729942112)
        Me.ResultCountLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultCountLabel.TabIndex = 19
        Me.ResultCountLabel.Text = StringResources.GetString(729972879)
        '
        'ThumbnailBox
        '
        Me.ThumbnailBox.Image = CType(resources.GetObject(StringResources.GetString(729972895)), System.Drawing.Image)
        Me.ThumbnailBox.InitialImage = CType(resources.GetObject(StringResources.GetString(729972967)), System.Drawing.Image)
        Me.ThumbnailBox.Location = New System.Drawing.Point(3, 36)
        Me.ThumbnailBox.Name = StringResources.GetString(729972928)
        Me.ThumbnailBox.Size = New System.Drawing.Size(294, 90)
        Me.ThumbnailBox.TabIndex = 10
        Me.ThumbnailBox.TabStop = False
        '
        'ResultTitleLabel
        '
        Me.ResultTitleLabel.AutoSize = True
        Me.ResultTitleLabel.Location = New System.Drawing.Point(3, 129)
        Me.ResultTitleLabel.Name = StringResources.GetString(729967902)
        Me.ResultTitleLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultTitleLabel.TabIndex = 20
        Me.ResultTitleLabel.Text = StringResources.GetString(729972879)
        '
        'ResultPathLabel
        '
        Me.ResultPathLabel.AutoSize = True
        Me.ResultPathLabel.Image = ImageResources.BulletImage
        Me.ResultPathLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResultPathLabel.Location = New System.Drawing.Point(3, 142)
        Me.ResultPathLabel.Name = StringResources.GetString(729972950)
        Me.ResultPathLabel.Size = New System.Drawing.Size(350, 13)
        Me.ResultPathLabel.TabIndex = 6
        Me.ResultPathLabel.Text = StringResources.GetString(729972768)
        Me.ResultPathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultSizeLabel
        '
        Me.ResultSizeLabel.AutoSize = True
        Me.ResultSizeLabel.Location = New System.Drawing.Point(3, 155)
        Me.ResultSizeLabel.Name = StringResources.GetString(729972853)
        Me.ResultSizeLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultSizeLabel.TabIndex = 21
        Me.ResultSizeLabel.Text = StringResources.GetString(729972879)
        '
        'ResultDateLabel
        '
        Me.ResultDateLabel.AutoSize = True
        Me.ResultDateLabel.Image = ImageResources.BulletImage
        Me.ResultDateLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResultDateLabel.Location = New System.Drawing.Point(3, 168)
        Me.ResultDateLabel.Name = StringResources.GetString(729972807)
        Me.ResultDateLabel.Size = New System.Drawing.Size(321, 13)
        Me.ResultDateLabel.TabIndex = 3
        Me.ResultDateLabel.Text = StringResources.GetString(729972817)
        Me.ResultDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultTypeLabel
        '
        Me.ResultTypeLabel.AutoSize = True
        Me.ResultTypeLabel.Location = New System.Drawing.Point(3, 181)
        Me.ResultTypeLabel.Name = StringResources.GetString(729974764)
        Me.ResultTypeLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultTypeLabel.TabIndex = 22
        Me.ResultTypeLabel.Text = StringResources.GetString(729972879)
        '
        'ResultOwnerLabel
        '
        Me.ResultOwnerLabel.AutoSize = True
        Me.ResultOwnerLabel.Image = ImageResources.BulletImage
        Me.ResultOwnerLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResultOwnerLabel.Location = New System.Drawing.Point(3, 194)
        Me.ResultOwnerLabel.Name = StringResources.GetString(729974782)
        Me.ResultOwnerLabel.Size = New System.Drawing.Size(185, 13)
        Me.ResultOwnerLabel.TabIndex = 4
        Me.ResultOwnerLabel.Text = StringResources.GetString(729974728)
        Me.ResultOwnerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultStatusLabel
        '
        Me.ResultStatusLabel.AutoSize = True
        Me.ResultStatusLabel.Location = New System.Drawing.Point(3, 207)
        Me.ResultStatusLabel.Name = StringResources.GetString(729974585)
        Me.ResultStatusLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultStatusLabel.TabIndex = 23
        Me.ResultStatusLabel.Text = StringResources.GetString(729972879)
        '
        'ResultNoteLabel
        '
        Me.ResultNoteLabel.AutoSize = True
        Me.ResultNoteLabel.Location = New System.Drawing.Point(3, 220)
        Me.ResultNoteLabel.Name = StringResources.GetString(729974539)
        Me.ResultNoteLabel.Size = New System.Drawing.Size(34, 13)
        Me.ResultNoteLabel.TabIndex = 26
        Me.ResultNoteLabel.Text = StringResources.GetString(729972879)
        '
        'HelpLink
        '
        Me.HelpLink.AutoSize = True
        Me.HelpLink.Location = New System.Drawing.Point(3, 233)
        Me.HelpLink.Name = StringResources.GetString(729974533)
        Me.HelpLink.Size = New System.Drawing.Size(110, 13)
        Me.HelpLink.TabIndex = 7
        Me.HelpLink.TabStop = True
        Me.HelpLink.Text = StringResources.GetString(729974638)
        '
        'HelpLabel
        '
        Me.HelpLabel.AutoSize = True
        Me.HelpLabel.Location = New System.Drawing.Point(3, 246)
        Me.HelpLabel.Name = StringResources.GetString(729974602)
        Me.HelpLabel.Size = New System.Drawing.Size(34, 13)
        Me.HelpLabel.TabIndex = 27
        Me.HelpLabel.Text = StringResources.GetString(729972879)
        '
        'SupportLink
        '
        Me.SupportLink.AutoSize = True
        Me.SupportLink.Location = New System.Drawing.Point(3, 259)
        Me.SupportLink.Name = StringResources.GetString(729974596)
        Me.SupportLink.Size = New System.Drawing.Size(136, 13)
        Me.SupportLink.TabIndex = 8
        Me.SupportLink.TabStop = True
        Me.SupportLink.Text = StringResources.GetString(729974461)
        '
        'GetPanel01
        '
        Me.GetPanel01.BackColor = System.Drawing.Color.White
        Me.GetPanel01.Controls.Add(Me.GetFlowLayoutPanel11)
        Me.GetPanel01.Location = New System.Drawing.Point(95, 441)
        Me.GetPanel01.Name = StringResources.GetString(729974429)
        Me.GetPanel01.Size = New System.Drawing.Size(622, 207)
        Me.GetPanel01.TabIndex = 3
        '
        'GetFlowLayoutPanel11
        '
        Me.GetFlowLayoutPanel11.AutoSize = True
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel05)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel33)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.LogoBox)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.TitleLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel02)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.SubtitleLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel04)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.VersionLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel03)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.CountLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.AuthorLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLinkLabel02)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.DateLabel)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLinkLabel01)
        Me.GetFlowLayoutPanel11.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel11.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel11.Name = StringResources.GetString(729974500)
        Me.GetFlowLayoutPanel11.Size = New System.Drawing.Size(528, 477)
        Me.GetFlowLayoutPanel11.TabIndex = 22
        Me.GetFlowLayoutPanel11.WrapContents = False
        '
        'GetLabel05
        '
        Me.GetLabel05.AutoSize = True
        Me.GetLabel05.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel05.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel05.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel05.Name = StringResources.GetString(729967537)
        Me.GetLabel05.Size = New System.Drawing.Size(318, 20)
        Me.GetLabel05.TabIndex = 0
        Me.GetLabel05.Text = "Sample C#."
        '
        'GetLabel33
        '
        Me.GetLabel33.AutoSize = True
        Me.GetLabel33.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel33.Name = StringResources.GetString(729974476)
        Me.GetLabel33.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel33.TabIndex = 17
        Me.GetLabel33.Text = StringResources.GetString(729972879)
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject(StringResources.GetString(729974494)), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(3, 36)
        Me.LogoBox.Name = StringResources.GetString(729974309)
        Me.LogoBox.Size = New System.Drawing.Size(399, 130)
        Me.LogoBox.TabIndex = 23
        Me.LogoBox.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(3, 169)
        Me.TitleLabel.Name = StringResources.GetString(729965232)
        Me.TitleLabel.Size = New System.Drawing.Size(34, 13)
        Me.TitleLabel.TabIndex = 24
        Me.TitleLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel02
        '
        Me.GetLabel02.AutoSize = True
        Me.GetLabel02.Image = ImageResources.BulletImage
        Me.GetLabel02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel02.Location = New System.Drawing.Point(3, 182)
        Me.GetLabel02.Name = StringResources.GetString(729966456)
        Me.GetLabel02.Size = New System.Drawing.Size(344, 13)
        Me.GetLabel02.TabIndex = 6
        Me.GetLabel02.Text = StringResources.GetString(729974282)
        Me.GetLabel02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Location = New System.Drawing.Point(3, 195)
        Me.SubtitleLabel.Name = StringResources.GetString(729964986)
        Me.SubtitleLabel.Size = New System.Drawing.Size(34, 13)
        Me.SubtitleLabel.TabIndex = 25
        Me.SubtitleLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel04
        '
        Me.GetLabel04.AutoSize = True
        Me.GetLabel04.Image = ImageResources.BulletImage
        Me.GetLabel04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel04.Location = New System.Drawing.Point(3, 208)
        Me.GetLabel04.Name = StringResources.GetString(729974360)
        Me.GetLabel04.Size = New System.Drawing.Size(352, 13)
        Me.GetLabel04.TabIndex = 3
        Me.GetLabel04.Text = StringResources.GetString(729974186)
        Me.GetLabel04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(3, 221)
        Me.VersionLabel.Name = StringResources.GetString(729964980)
        Me.VersionLabel.Size = New System.Drawing.Size(34, 13)
        Me.VersionLabel.TabIndex = 26
        Me.VersionLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel03
        '
        Me.GetLabel03.AutoSize = True
        Me.GetLabel03.Image = ImageResources.BulletImage
        Me.GetLabel03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel03.Location = New System.Drawing.Point(3, 234)
        Me.GetLabel03.Name = StringResources.GetString(729966404)
        Me.GetLabel03.Size = New System.Drawing.Size(292, 13)
        Me.GetLabel03.TabIndex = 4
        Me.GetLabel03.Text = StringResources.GetString(729974264)
        Me.GetLabel03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(3, 247)
        Me.CountLabel.Name = StringResources.GetString(729974076)
        Me.CountLabel.Size = New System.Drawing.Size(34, 13)
        Me.CountLabel.TabIndex = 29
        Me.CountLabel.Text = StringResources.GetString(729972879)
        '
        'AuthorLabel
        '
        Me.AuthorLabel.AutoSize = True
        Me.AuthorLabel.Location = New System.Drawing.Point(3, 260)
        Me.AuthorLabel.Name = StringResources.GetString(729974030)
        Me.AuthorLabel.Size = New System.Drawing.Size(34, 13)
        Me.AuthorLabel.TabIndex = 27
        Me.AuthorLabel.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel02
        '
        Me.GetLinkLabel02.AutoSize = True
        Me.GetLinkLabel02.Location = New System.Drawing.Point(3, 273)
        Me.GetLinkLabel02.Name = StringResources.GetString(729974040)
        Me.GetLinkLabel02.Size = New System.Drawing.Size(135, 13)
        Me.GetLinkLabel02.TabIndex = 7
        Me.GetLinkLabel02.TabStop = True
        Me.GetLinkLabel02.Text = StringResources.GetString(729974115)
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(3, 286)
        Me.DateLabel.Name = StringResources.GetString(729974081)
        Me.DateLabel.Size = New System.Drawing.Size(34, 13)
        Me.DateLabel.TabIndex = 28
        Me.DateLabel.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel01
        '
        Me.GetLinkLabel01.AutoSize = True
        Me.GetLinkLabel01.Location = New System.Drawing.Point(3, 299)
        Me.GetLinkLabel01.Name = StringResources.GetString(729974099)
        Me.GetLinkLabel01.Size = New System.Drawing.Size(136, 13)
        Me.GetLinkLabel01.TabIndex = 8
        Me.GetLinkLabel01.TabStop = True
        Me.GetLinkLabel01.Text = StringResources.GetString(729974461)
        '
        'GetPanel03
        '
        Me.GetPanel03.BackColor = System.Drawing.Color.White
        Me.GetPanel03.Controls.Add(Me.GetFlowLayoutPanel03)
        Me.GetPanel03.Location = New System.Drawing.Point(1018, 22)
        Me.GetPanel03.Name = StringResources.GetString(729973938)
        Me.GetPanel03.Size = New System.Drawing.Size(221, 157)
        Me.GetPanel03.TabIndex = 5
        '
        'GetFlowLayoutPanel03
        '
        Me.GetFlowLayoutPanel03.AutoSize = True
        Me.GetFlowLayoutPanel03.Controls.Add(Me.GetLabel12)
        Me.GetFlowLayoutPanel03.Controls.Add(Me.GetLabel18)
        Me.GetFlowLayoutPanel03.Controls.Add(Me.GetFlowLayoutPanel04)
        Me.GetFlowLayoutPanel03.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel03.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel03.Name = StringResources.GetString(729965259)
        Me.GetFlowLayoutPanel03.Size = New System.Drawing.Size(369, 300)
        Me.GetFlowLayoutPanel03.TabIndex = 14
        '
        'GetLabel12
        '
        Me.GetLabel12.AutoSize = True
        Me.GetLabel12.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel12.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel12.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel12.Name = StringResources.GetString(729967994)
        Me.GetLabel12.Size = New System.Drawing.Size(46, 20)
        Me.GetLabel12.TabIndex = 0
        Me.GetLabel12.Text = "&Edit"
        '
        'GetLabel18
        '
        Me.GetLabel18.AutoSize = True
        Me.GetLabel18.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel18.Name = StringResources.GetString(729951385)
        Me.GetLabel18.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel18.TabIndex = 14
        Me.GetLabel18.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel04
        '
        Me.GetFlowLayoutPanel04.AutoSize = True
        Me.GetFlowLayoutPanel04.Controls.Add(Me.GetPictureBox03)
        Me.GetFlowLayoutPanel04.Controls.Add(Me.GetLabel19)
        Me.GetFlowLayoutPanel04.Controls.Add(Me.GetFlowLayoutPanel02)
        Me.GetFlowLayoutPanel04.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel04.Name = StringResources.GetString(729970081)
        Me.GetFlowLayoutPanel04.Size = New System.Drawing.Size(288, 71)
        Me.GetFlowLayoutPanel04.TabIndex = 13
        '
        'GetPictureBox03
        '
        Me.GetPictureBox03.Image = CType(resources.GetObject(StringResources.GetString(729973889)), System.Drawing.Image)
        Me.GetPictureBox03.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox03.Name = StringResources.GetString(729973992)
        Me.GetPictureBox03.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox03.TabIndex = 1
        Me.GetPictureBox03.TabStop = False
        '
        'GetLabel19
        '
        Me.GetLabel19.AutoSize = True
        Me.GetLabel19.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel19.Name = StringResources.GetString(729954328)
        Me.GetLabel19.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel19.TabIndex = 13
        Me.GetLabel19.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel02
        '
        Me.GetFlowLayoutPanel02.AutoSize = True
        Me.GetFlowLayoutPanel02.Controls.Add(Me.GetLinkLabel05)
        Me.GetFlowLayoutPanel02.Controls.Add(Me.GetLabel16)
        Me.GetFlowLayoutPanel02.Controls.Add(Me.GetLinkLabel04)
        Me.GetFlowLayoutPanel02.Controls.Add(Me.GetLabel17)
        Me.GetFlowLayoutPanel02.Controls.Add(Me.GetLinkLabel06)
        Me.GetFlowLayoutPanel02.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel02.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel02.Name = StringResources.GetString(729956041)
        Me.GetFlowLayoutPanel02.Size = New System.Drawing.Size(213, 65)
        Me.GetFlowLayoutPanel02.TabIndex = 12
        '
        'GetLinkLabel05
        '
        Me.GetLinkLabel05.AutoSize = True
        Me.GetLinkLabel05.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel05.Location = New System.Drawing.Point(3, 0)
        Me.GetLinkLabel05.Name = StringResources.GetString(729974013)
        Me.GetLinkLabel05.Size = New System.Drawing.Size(56, 13)
        Me.GetLinkLabel05.TabIndex = 7
        Me.GetLinkLabel05.TabStop = True
        Me.GetLinkLabel05.Text = StringResources.GetString(729973960)
        '
        'GetLabel16
        '
        Me.GetLabel16.AutoSize = True
        Me.GetLabel16.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel16.Name = StringResources.GetString(729956074)
        Me.GetLabel16.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel16.TabIndex = 12
        Me.GetLabel16.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel04
        '
        Me.GetLinkLabel04.AutoSize = True
        Me.GetLinkLabel04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel04.Location = New System.Drawing.Point(3, 26)
        Me.GetLinkLabel04.Name = StringResources.GetString(729973976)
        Me.GetLinkLabel04.Size = New System.Drawing.Size(207, 13)
        Me.GetLinkLabel04.TabIndex = 8
        Me.GetLinkLabel04.TabStop = True
        Me.GetLinkLabel04.Text = StringResources.GetString(729973793)
        '
        'GetLabel17
        '
        Me.GetLabel17.AutoSize = True
        Me.GetLabel17.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel17.Name = StringResources.GetString(729956200)
        Me.GetLabel17.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel17.TabIndex = 13
        Me.GetLabel17.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel06
        '
        Me.GetLinkLabel06.AutoSize = True
        Me.GetLinkLabel06.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel06.Location = New System.Drawing.Point(3, 52)
        Me.GetLinkLabel06.Name = StringResources.GetString(729973777)
        Me.GetLinkLabel06.Size = New System.Drawing.Size(138, 13)
        Me.GetLinkLabel06.TabIndex = 11
        Me.GetLinkLabel06.TabStop = True
        Me.GetLinkLabel06.Text = StringResources.GetString(729973882)
        '
        'GetPanel05
        '
        Me.GetPanel05.BackColor = System.Drawing.Color.White
        Me.GetPanel05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GetPanel05.Controls.Add(Me.ToolbarPanel)
        Me.GetPanel05.Location = New System.Drawing.Point(736, 235)
        Me.GetPanel05.Name = StringResources.GetString(729973849)
        Me.GetPanel05.Size = New System.Drawing.Size(98, 90)
        Me.GetPanel05.TabIndex = 6
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.AutoSize = True
        Me.ToolbarPanel.Controls.Add(Me.GetLabel13)
        Me.ToolbarPanel.Controls.Add(Me.OwnerLabel)
        Me.ToolbarPanel.Controls.Add(Me.StatusLabel)
        Me.ToolbarPanel.Controls.Add(Me.GetPictureBox04)
        Me.ToolbarPanel.Controls.Add(Me.HintLabel)
        Me.ToolbarPanel.Controls.Add(Me.GetLabel14)
        Me.ToolbarPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ToolbarPanel.Location = New System.Drawing.Point(13, 13)
        Me.ToolbarPanel.Name = StringResources.GetString(729975720)
        Me.ToolbarPanel.Size = New System.Drawing.Size(660, 381)
        Me.ToolbarPanel.TabIndex = 3
        Me.ToolbarPanel.WrapContents = False
        '
        'GetLabel13
        '
        Me.GetLabel13.AutoSize = True
        Me.GetLabel13.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel13.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel13.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel13.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel13.Name = StringResources.GetString(729975728)
        Me.GetLabel13.Size = New System.Drawing.Size(454, 20)
        Me.GetLabel13.TabIndex = 0
        Me.GetLabel13.Text = StringResources.GetString(729975687)
        Me.GetLabel13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OwnerLabel
        '
        Me.OwnerLabel.AutoSize = True
        Me.OwnerLabel.Location = New System.Drawing.Point(3, 20)
        Me.OwnerLabel.Name = StringResources.GetString(729954507)
        Me.OwnerLabel.Size = New System.Drawing.Size(34, 13)
        Me.OwnerLabel.TabIndex = 20
        Me.OwnerLabel.Text = StringResources.GetString(729972879)
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(3, 33)
        Me.StatusLabel.Name = StringResources.GetString(729975757)
        Me.StatusLabel.Size = New System.Drawing.Size(34, 13)
        Me.StatusLabel.TabIndex = 18
        Me.StatusLabel.Text = StringResources.GetString(729972879)
        '
        'GetPictureBox04
        '
        Me.GetPictureBox04.BackColor = System.Drawing.Color.Transparent
        Me.GetPictureBox04.Image = CType(resources.GetObject(StringResources.GetString(729975775)), System.Drawing.Image)
        Me.GetPictureBox04.Location = New System.Drawing.Point(3, 49)
        Me.GetPictureBox04.Name = StringResources.GetString(729975597)
        Me.GetPictureBox04.Size = New System.Drawing.Size(449, 282)
        Me.GetPictureBox04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GetPictureBox04.TabIndex = 1
        Me.GetPictureBox04.TabStop = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(3, 334)
        Me.HintLabel.Name = StringResources.GetString(729975609)
        Me.HintLabel.Size = New System.Drawing.Size(34, 13)
        Me.HintLabel.TabIndex = 19
        Me.HintLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel14
        '
        Me.GetLabel14.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel14.Font = New System.Drawing.Font(StringResources.GetString(729954345), 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel14.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel14.Location = New System.Drawing.Point(3, 347)
        Me.GetLabel14.Name = StringResources.GetString(729975563)
        Me.GetLabel14.Size = New System.Drawing.Size(454, 17)
        Me.GetLabel14.TabIndex = 2
        Me.GetLabel14.Text = StringResources.GetString(729975571)
        Me.GetLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GetPanel02
        '
        Me.GetPanel02.BackColor = System.Drawing.Color.White
        Me.GetPanel02.Controls.Add(Me.GetFlowLayoutPanel05)
        Me.GetPanel02.Location = New System.Drawing.Point(635, 16)
        Me.GetPanel02.Name = StringResources.GetString(729975642)
        Me.GetPanel02.Size = New System.Drawing.Size(115, 145)
        Me.GetPanel02.TabIndex = 4
        '
        'GetFlowLayoutPanel05
        '
        Me.GetFlowLayoutPanel05.AutoSize = True
        Me.GetFlowLayoutPanel05.Controls.Add(Me.GetLabel08)
        Me.GetFlowLayoutPanel05.Controls.Add(Me.GetLabel25)
        Me.GetFlowLayoutPanel05.Controls.Add(Me.GetFlowLayoutPanel06)
        Me.GetFlowLayoutPanel05.Controls.Add(Me.GetLabel24)
        Me.GetFlowLayoutPanel05.Controls.Add(Me.GetLinkLabel03)
        Me.GetFlowLayoutPanel05.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel05.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel05.Name = StringResources.GetString(729965026)
        Me.GetFlowLayoutPanel05.Size = New System.Drawing.Size(543, 405)
        Me.GetFlowLayoutPanel05.TabIndex = 13
        Me.GetFlowLayoutPanel05.WrapContents = False
        '
        'GetLabel08
        '
        Me.GetLabel08.AutoSize = True
        Me.GetLabel08.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel08.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel08.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel08.Name = StringResources.GetString(729975463)
        Me.GetLabel08.Size = New System.Drawing.Size(232, 20)
        Me.GetLabel08.TabIndex = 0
        Me.GetLabel08.Text = "Language Jasmine"
        '
        'GetLabel25
        '
        Me.GetLabel25.AutoSize = True
        Me.GetLabel25.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel25.Name = StringResources.GetString(729975473)
        Me.GetLabel25.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel25.TabIndex = 17
        Me.GetLabel25.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel06
        '
        Me.GetFlowLayoutPanel06.AutoSize = True
        Me.GetFlowLayoutPanel06.Controls.Add(Me.GetPictureBox02)
        Me.GetFlowLayoutPanel06.Controls.Add(Me.GetLabel26)
        Me.GetFlowLayoutPanel06.Controls.Add(Me.GetFlowLayoutPanel07)
        Me.GetFlowLayoutPanel06.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel06.Name = StringResources.GetString(729961934)
        Me.GetFlowLayoutPanel06.Size = New System.Drawing.Size(424, 123)
        Me.GetFlowLayoutPanel06.TabIndex = 1
        Me.GetFlowLayoutPanel06.WrapContents = False
        '
        'GetPictureBox02
        '
        Me.GetPictureBox02.Image = CType(resources.GetObject(StringResources.GetString(729975427)), System.Drawing.Image)
        Me.GetPictureBox02.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox02.Name = StringResources.GetString(729975530)
        Me.GetPictureBox02.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox02.TabIndex = 1
        Me.GetPictureBox02.TabStop = False
        '
        'GetLabel26
        '
        Me.GetLabel26.AutoSize = True
        Me.GetLabel26.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel26.Name = StringResources.GetString(729975551)
        Me.GetLabel26.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel26.TabIndex = 14
        Me.GetLabel26.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel07
        '
        Me.GetFlowLayoutPanel07.AutoSize = True
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel07)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel20)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel06)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel21)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel10)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel22)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel09)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel23)
        Me.GetFlowLayoutPanel07.Controls.Add(Me.GetLabel11)
        Me.GetFlowLayoutPanel07.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel07.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel07.Name = StringResources.GetString(729975497)
        Me.GetFlowLayoutPanel07.Size = New System.Drawing.Size(349, 117)
        Me.GetFlowLayoutPanel07.TabIndex = 2
        Me.GetFlowLayoutPanel07.WrapContents = False
        '
        'GetLabel07
        '
        Me.GetLabel07.AutoSize = True
        Me.GetLabel07.Image = ImageResources.BulletImage
        Me.GetLabel07.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel07.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel07.Name = StringResources.GetString(729975506)
        Me.GetLabel07.Size = New System.Drawing.Size(174, 13)
        Me.GetLabel07.TabIndex = 3
        Me.GetLabel07.Text = StringResources.GetString(729975340)
        Me.GetLabel07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel20
        '
        Me.GetLabel20.AutoSize = True
        Me.GetLabel20.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel20.Name = StringResources.GetString(729942904)
        Me.GetLabel20.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel20.TabIndex = 13
        Me.GetLabel20.Text = StringResources.GetString(729972879)
        '
        'GetLabel06
        '
        Me.GetLabel06.AutoSize = True
        Me.GetLabel06.Image = ImageResources.BulletImage
        Me.GetLabel06.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel06.Location = New System.Drawing.Point(3, 26)
        Me.GetLabel06.Name = StringResources.GetString(729968224)
        Me.GetLabel06.Size = New System.Drawing.Size(327, 13)
        Me.GetLabel06.TabIndex = 4
        Me.GetLabel06.Text = StringResources.GetString(729975320)
        Me.GetLabel06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel21
        '
        Me.GetLabel21.AutoSize = True
        Me.GetLabel21.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel21.Name = StringResources.GetString(729964779)
        Me.GetLabel21.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel21.TabIndex = 14
        Me.GetLabel21.Text = StringResources.GetString(729972879)
        '
        'GetLabel10
        '
        Me.GetLabel10.AutoSize = True
        Me.GetLabel10.Image = ImageResources.BulletImage
        Me.GetLabel10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel10.Location = New System.Drawing.Point(3, 52)
        Me.GetLabel10.Name = StringResources.GetString(729964589)
        Me.GetLabel10.Size = New System.Drawing.Size(272, 13)
        Me.GetLabel10.TabIndex = 12
        Me.GetLabel10.Text = StringResources.GetString(729975211)
        Me.GetLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel22
        '
        Me.GetLabel22.AutoSize = True
        Me.GetLabel22.Location = New System.Drawing.Point(3, 65)
        Me.GetLabel22.Name = StringResources.GetString(729964773)
        Me.GetLabel22.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel22.TabIndex = 15
        Me.GetLabel22.Text = StringResources.GetString(729972879)
        '
        'GetLabel09
        '
        Me.GetLabel09.AutoSize = True
        Me.GetLabel09.Image = ImageResources.BulletImage
        Me.GetLabel09.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel09.Location = New System.Drawing.Point(3, 78)
        Me.GetLabel09.Name = StringResources.GetString(729966410)
        Me.GetLabel09.Size = New System.Drawing.Size(343, 13)
        Me.GetLabel09.TabIndex = 9
        Me.GetLabel09.Text = StringResources.GetString(729975190)
        Me.GetLabel09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel23
        '
        Me.GetLabel23.AutoSize = True
        Me.GetLabel23.Location = New System.Drawing.Point(3, 91)
        Me.GetLabel23.Name = StringResources.GetString(729965003)
        Me.GetLabel23.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel23.TabIndex = 16
        Me.GetLabel23.Text = StringResources.GetString(729972879)
        '
        'GetLabel11
        '
        Me.GetLabel11.AutoSize = True
        Me.GetLabel11.Image = ImageResources.BulletImage
        Me.GetLabel11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel11.Location = New System.Drawing.Point(3, 104)
        Me.GetLabel11.Name = StringResources.GetString(729964791)
        Me.GetLabel11.Size = New System.Drawing.Size(203, 13)
        Me.GetLabel11.TabIndex = 11
        Me.GetLabel11.Text = StringResources.GetString(729975074)
        Me.GetLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel24
        '
        Me.GetLabel24.AutoSize = True
        Me.GetLabel24.Location = New System.Drawing.Point(3, 162)
        Me.GetLabel24.Name = StringResources.GetString(729967976)
        Me.GetLabel24.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel24.TabIndex = 16
        Me.GetLabel24.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel03
        '
        Me.GetLinkLabel03.AutoSize = True
        Me.GetLinkLabel03.Location = New System.Drawing.Point(3, 175)
        Me.GetLinkLabel03.Name = StringResources.GetString(729975056)
        Me.GetLinkLabel03.Size = New System.Drawing.Size(139, 13)
        Me.GetLinkLabel03.TabIndex = 8
        Me.GetLinkLabel03.TabStop = True
        Me.GetLinkLabel03.Text = "Language Jasmine"
        '
        'GetPanel06
        '
        Me.GetPanel06.BackColor = System.Drawing.Color.White
        Me.GetPanel06.Controls.Add(Me.ContentPanel)
        Me.GetPanel06.Location = New System.Drawing.Point(19, 32)
        Me.GetPanel06.Name = StringResources.GetString(729975162)
        Me.GetPanel06.Size = New System.Drawing.Size(440, 88)
        Me.GetPanel06.TabIndex = 2
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoSize = True
        Me.ContentPanel.Controls.Add(Me.GetLabel01)
        Me.ContentPanel.Controls.Add(Me.NoteLabel)
        Me.ContentPanel.Controls.Add(Me.GetPictureBox05)
        Me.ContentPanel.Controls.Add(Me.FooterLabel)
        Me.ContentPanel.Controls.Add(Me.GetLabel34)
        Me.ContentPanel.Controls.Add(Me.ErrorLabel)
        Me.ContentPanel.Controls.Add(Me.GetLabel35)
        Me.ContentPanel.Controls.Add(Me.WarningLabel)
        Me.ContentPanel.Controls.Add(Me.GetLabel36)
        Me.ContentPanel.Controls.Add(Me.InfoLabel)
        Me.ContentPanel.Controls.Add(Me.GetLabel37)
        Me.ContentPanel.Controls.Add(Me.DetailLabel)
        Me.ContentPanel.Controls.Add(Me.GetLabel15)
        Me.ContentPanel.Controls.Add(Me.PathLabel)
        Me.ContentPanel.Controls.Add(Me.SizeLabel)
        Me.ContentPanel.Controls.Add(Me.GetLinkLabel07)
        Me.ContentPanel.Controls.Add(Me.TypeLabel)
        Me.ContentPanel.Controls.Add(Me.GetLinkLabel08)
        Me.ContentPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ContentPanel.Location = New System.Drawing.Point(13, 13)
        Me.ContentPanel.Name = StringResources.GetString(729975113)
        Me.ContentPanel.Size = New System.Drawing.Size(593, 393)
        Me.ContentPanel.TabIndex = 17
        Me.ContentPanel.WrapContents = False
        '
        'GetLabel01
        '
        Me.GetLabel01.AutoSize = True
        Me.GetLabel01.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel01.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel01.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel01.Name = StringResources.GetString(729975121)
        Me.GetLabel01.Size = New System.Drawing.Size(257, 20)
        Me.GetLabel01.TabIndex = 0
        Me.GetLabel01.Text = "Sample REX Language Rule Python as String REX."
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Location = New System.Drawing.Point(3, 20)
        Me.NoteLabel.Name = StringResources.GetString(729974947)
        Me.NoteLabel.Size = New System.Drawing.Size(34, 13)
        Me.NoteLabel.TabIndex = 19
        Me.NoteLabel.Text = StringResources.GetString(729972879)
        '
        'GetPictureBox05
        '
        Me.GetPictureBox05.Image = CType(resources.GetObject(StringResources.GetString(729974973)), System.Drawing.Image)
        Me.GetPictureBox05.Location = New System.Drawing.Point(3, 36)
        Me.GetPictureBox05.Name = StringResources.GetString(729974917)
        Me.GetPictureBox05.Size = New System.Drawing.Size(294, 90)
        Me.GetPictureBox05.TabIndex = 10
        Me.GetPictureBox05.TabStop = False
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Location = New System.Drawing.Point(3, 129)
        Me.FooterLabel.Name = StringResources.GetString(729975019)
        Me.FooterLabel.Size = New System.Drawing.Size(34, 13)
        Me.FooterLabel.TabIndex = 20
        Me.FooterLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel34
        '
        Me.GetLabel34.AutoSize = True
        Me.GetLabel34.Image = ImageResources.BulletImage
        Me.GetLabel34.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel34.Location = New System.Drawing.Point(3, 142)
        Me.GetLabel34.Name = StringResources.GetString(729971795)
        Me.GetLabel34.Size = New System.Drawing.Size(269, 13)
        Me.GetLabel34.TabIndex = 6
        Me.GetLabel34.Text = StringResources.GetString(729975013)
        Me.GetLabel34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.Location = New System.Drawing.Point(3, 155)
        Me.ErrorLabel.Name = StringResources.GetString(729974820)
        Me.ErrorLabel.Size = New System.Drawing.Size(34, 13)
        Me.ErrorLabel.TabIndex = 21
        Me.ErrorLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel35
        '
        Me.GetLabel35.AutoSize = True
        Me.GetLabel35.Image = ImageResources.BulletImage
        Me.GetLabel35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel35.Location = New System.Drawing.Point(3, 168)
        Me.GetLabel35.Name = StringResources.GetString(729942700)
        Me.GetLabel35.Size = New System.Drawing.Size(349, 13)
        Me.GetLabel35.TabIndex = 3
        Me.GetLabel35.Text = StringResources.GetString(729974838)
        Me.GetLabel35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Location = New System.Drawing.Point(3, 181)
        Me.WarningLabel.Name = StringResources.GetString(729974853)
        Me.WarningLabel.Size = New System.Drawing.Size(34, 13)
        Me.WarningLabel.TabIndex = 22
        Me.WarningLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel36
        '
        Me.GetLabel36.AutoSize = True
        Me.GetLabel36.Image = ImageResources.BulletImage
        Me.GetLabel36.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel36.Location = New System.Drawing.Point(3, 194)
        Me.GetLabel36.Name = StringResources.GetString(729951511)
        Me.GetLabel36.Size = New System.Drawing.Size(407, 13)
        Me.GetLabel36.TabIndex = 4
        Me.GetLabel36.Text = StringResources.GetString(729974871)
        Me.GetLabel36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(3, 207)
        Me.InfoLabel.Name = StringResources.GetString(729976818)
        Me.InfoLabel.Size = New System.Drawing.Size(34, 13)
        Me.InfoLabel.TabIndex = 23
        Me.InfoLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel37
        '
        Me.GetLabel37.AutoSize = True
        Me.GetLabel37.Image = ImageResources.BulletImage
        Me.GetLabel37.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel37.Location = New System.Drawing.Point(3, 220)
        Me.GetLabel37.Name = StringResources.GetString(729941642)
        Me.GetLabel37.Size = New System.Drawing.Size(355, 13)
        Me.GetLabel37.TabIndex = 5
        Me.GetLabel37.Text = StringResources.GetString(729976780)
        Me.GetLabel37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailLabel
        '
        Me.DetailLabel.AutoSize = True
        Me.DetailLabel.Location = New System.Drawing.Point(3, 233)
        Me.DetailLabel.Name = StringResources.GetString(729976592)
        Me.DetailLabel.Size = New System.Drawing.Size(34, 13)
        Me.DetailLabel.TabIndex = 24
        Me.DetailLabel.Text = StringResources.GetString(729972879)
        '
        'GetLabel15
        '
        Me.GetLabel15.AutoSize = True
        Me.GetLabel15.Image = ImageResources.BulletImage
        Me.GetLabel15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel15.Location = New System.Drawing.Point(3, 246)
        Me.GetLabel15.Name = StringResources.GetString(729976674)
        Me.GetLabel15.Size = New System.Drawing.Size(444, 13)
        Me.GetLabel15.TabIndex = 16
        Me.GetLabel15.Text = StringResources.GetString(729976688)
        Me.GetLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Location = New System.Drawing.Point(3, 259)
        Me.PathLabel.Name = StringResources.GetString(729976468)
        Me.PathLabel.Size = New System.Drawing.Size(34, 13)
        Me.PathLabel.TabIndex = 25
        Me.PathLabel.Text = StringResources.GetString(729972879)
        '
        'SizeLabel
        '
        Me.SizeLabel.AutoSize = True
        Me.SizeLabel.Location = New System.Drawing.Point(3, 272)
        Me.SizeLabel.Name = StringResources.GetString(729976550)
        Me.SizeLabel.Size = New System.Drawing.Size(34, 13)
        Me.SizeLabel.TabIndex = 26
        Me.SizeLabel.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel07
        '
        Me.GetLinkLabel07.AutoSize = True
        Me.GetLinkLabel07.Location = New System.Drawing.Point(3, 285)
        Me.GetLinkLabel07.Name = StringResources.GetString(729976560)
        Me.GetLinkLabel07.Size = New System.Drawing.Size(180, 13)
        Me.GetLinkLabel07.TabIndex = 7
        Me.GetLinkLabel07.TabStop = True
        Me.GetLinkLabel07.Text = StringResources.GetString(729976531)
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(3, 298)
        Me.TypeLabel.Name = StringResources.GetString(729976328)
        Me.TypeLabel.Size = New System.Drawing.Size(34, 13)
        Me.TypeLabel.TabIndex = 27
        Me.TypeLabel.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel08
        '
        Me.GetLinkLabel08.AutoSize = True
        Me.GetLinkLabel08.Location = New System.Drawing.Point(3, 311)
        Me.GetLinkLabel08.Name = StringResources.GetString(729976346)
        Me.GetLinkLabel08.Size = New System.Drawing.Size(136, 13)
        Me.GetLinkLabel08.TabIndex = 8
        Me.GetLinkLabel08.TabStop = True
        Me.GetLinkLabel08.Text = StringResources.GetString(729974461)
        '
        'GetPanel07
        '
        Me.GetPanel07.BackColor = System.Drawing.Color.White
        Me.GetPanel07.Controls.Add(Me.GetFlowLayoutPanel08)
        Me.GetPanel07.Location = New System.Drawing.Point(39, 159)
        Me.GetPanel07.Name = StringResources.GetString(729976442)
        Me.GetPanel07.Size = New System.Drawing.Size(202, 58)
        Me.GetPanel07.TabIndex = 1
        '
        'GetFlowLayoutPanel08
        '
        Me.GetFlowLayoutPanel08.AutoSize = True
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel38)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel27)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetFlowLayoutPanel09)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel31)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLinkLabel09)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel32)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLinkLabel10)
        Me.GetFlowLayoutPanel08.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel08.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel08.Name = StringResources.GetString(729976437)
        Me.GetFlowLayoutPanel08.Size = New System.Drawing.Size(832, 380)
        Me.GetFlowLayoutPanel08.TabIndex = 10
        Me.GetFlowLayoutPanel08.WrapContents = False
        '
        'GetLabel38
        '
        Me.GetLabel38.AutoSize = True
        Me.GetLabel38.Font = New System.Drawing.Font(StringResources.GetString(729954345), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel38.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel38.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel38.Name = StringResources.GetString(729942239)
        Me.GetLabel38.Size = New System.Drawing.Size(263, 20)
        Me.GetLabel38.TabIndex = 0
        Me.GetLabel38.Text = StringResources.GetString(729976414)
        '
        'GetLabel27
        '
        Me.GetLabel27.AutoSize = True
        Me.GetLabel27.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel27.Name = StringResources.GetString(729976241)
        Me.GetLabel27.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel27.TabIndex = 18
        Me.GetLabel27.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel09
        '
        Me.GetFlowLayoutPanel09.AutoSize = True
        Me.GetFlowLayoutPanel09.Controls.Add(Me.GetPictureBox06)
        Me.GetFlowLayoutPanel09.Controls.Add(Me.GetLabel28)
        Me.GetFlowLayoutPanel09.Controls.Add(Me.GetFlowLayoutPanel10)
        Me.GetFlowLayoutPanel09.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel09.Name = StringResources.GetString(729961777)
        Me.GetFlowLayoutPanel09.Size = New System.Drawing.Size(318, 71)
        Me.GetFlowLayoutPanel09.TabIndex = 19
        Me.GetFlowLayoutPanel09.WrapContents = False
        '
        'GetPictureBox06
        '
        Me.GetPictureBox06.Image = CType(resources.GetObject(StringResources.GetString(729970612)), System.Drawing.Image)
        Me.GetPictureBox06.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox06.Name = StringResources.GetString(729970588)
        Me.GetPictureBox06.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox06.TabIndex = 1
        Me.GetPictureBox06.TabStop = False
        '
        'GetLabel28
        '
        Me.GetLabel28.AutoSize = True
        Me.GetLabel28.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel28.Name = StringResources.GetString(729976195)
        Me.GetLabel28.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel28.TabIndex = 15
        Me.GetLabel28.Text = StringResources.GetString(729954102)
        '
        'GetFlowLayoutPanel10
        '
        Me.GetFlowLayoutPanel10.AutoSize = True
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel39)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel29)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel40)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel30)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel41)
        Me.GetFlowLayoutPanel10.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel10.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel10.Name = StringResources.GetString(729976221)
        Me.GetFlowLayoutPanel10.Size = New System.Drawing.Size(243, 65)
        Me.GetFlowLayoutPanel10.TabIndex = 16
        Me.GetFlowLayoutPanel10.WrapContents = False
        '
        'GetLabel39
        '
        Me.GetLabel39.AutoSize = True
        Me.GetLabel39.Image = ImageResources.BulletImage
        Me.GetLabel39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel39.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel39.Name = StringResources.GetString(729956293)
        Me.GetLabel39.Size = New System.Drawing.Size(237, 13)
        Me.GetLabel39.TabIndex = 3
        Me.GetLabel39.Text = StringResources.GetString(729976294)
        Me.GetLabel39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel29
        '
        Me.GetLabel29.AutoSize = True
        Me.GetLabel29.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel29.Name = StringResources.GetString(729976098)
        Me.GetLabel29.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel29.TabIndex = 15
        Me.GetLabel29.Text = StringResources.GetString(729972879)
        '
        'GetLabel40
        '
        Me.GetLabel40.AutoSize = True
        Me.GetLabel40.Image = ImageResources.BulletImage
        Me.GetLabel40.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel40.Location = New System.Drawing.Point(3, 26)
        Me.GetLabel40.Name = StringResources.GetString(729942365)
        Me.GetLabel40.Size = New System.Drawing.Size(216, 13)
        Me.GetLabel40.TabIndex = 4
        Me.GetLabel40.Text = StringResources.GetString(729976124)
        Me.GetLabel40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel30
        '
        Me.GetLabel30.AutoSize = True
        Me.GetLabel30.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel30.Name = StringResources.GetString(729976167)
        Me.GetLabel30.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel30.TabIndex = 16
        Me.GetLabel30.Text = StringResources.GetString(729972879)
        '
        'GetLabel41
        '
        Me.GetLabel41.AutoSize = True
        Me.GetLabel41.Image = ImageResources.BulletImage
        Me.GetLabel41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel41.Location = New System.Drawing.Point(3, 52)
        Me.GetLabel41.Name = StringResources.GetString(729942085)
        Me.GetLabel41.Size = New System.Drawing.Size(113, 13)
        Me.GetLabel41.TabIndex = 6
        Me.GetLabel41.Text = StringResources.GetString(729976177)
        Me.GetLabel41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel31
        '
        Me.GetLabel31.AutoSize = True
        Me.GetLabel31.Location = New System.Drawing.Point(3, 110)
        Me.GetLabel31.Name = StringResources.GetString(729976146)
        Me.GetLabel31.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel31.TabIndex = 20
        Me.GetLabel31.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel09
        '
        Me.GetLinkLabel09.AutoSize = True
        Me.GetLinkLabel09.Location = New System.Drawing.Point(3, 123)
        Me.GetLinkLabel09.Name = StringResources.GetString(729975980)
        Me.GetLinkLabel09.Size = New System.Drawing.Size(149, 13)
        Me.GetLinkLabel09.TabIndex = 7
        Me.GetLinkLabel09.TabStop = True
        Me.GetLinkLabel09.Text = StringResources.GetString(729975997)
        '
        'GetLabel32
        '
        Me.GetLabel32.AutoSize = True
        Me.GetLabel32.Location = New System.Drawing.Point(3, 136)
        Me.GetLabel32.Name = StringResources.GetString(729975955)
        Me.GetLabel32.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel32.TabIndex = 21
        Me.GetLabel32.Text = StringResources.GetString(729972879)
        '
        'GetLinkLabel10
        '
        Me.GetLinkLabel10.AutoSize = True
        Me.GetLinkLabel10.Location = New System.Drawing.Point(3, 149)
        Me.GetLinkLabel10.Name = StringResources.GetString(729976045)
        Me.GetLinkLabel10.Size = New System.Drawing.Size(256, 13)
        Me.GetLinkLabel10.TabIndex = 8
        Me.GetLinkLabel10.TabStop = True
        Me.GetLinkLabel10.Text = StringResources.GetString(729976062)
        '
        'BlendPanel2
        '
        Me.BlendPanel2.BackColor = System.Drawing.Color.GhostWhite
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.Color.GhostWhite, System.Drawing.Color.GhostWhite)
        Me.BlendPanel2.Controls.Add(Me.GetPanel04)
        Me.BlendPanel2.Controls.Add(Me.GetLabel42)
        Me.BlendPanel2.Controls.Add(Me.GetLinkLabel11)
        Me.BlendPanel2.Controls.Add(Me.GetLabel43)
        Me.BlendPanel2.Controls.Add(Me.GetLabel44)
        Me.BlendPanel2.Controls.Add(Me.GetLabel45)
        Me.BlendPanel2.Controls.Add(Me.GetLabel46)
        Me.BlendPanel2.Controls.Add(Me.GetLabel47)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 24)
        Me.BlendPanel2.Name = StringResources.GetString(729975844)
        Me.BlendPanel2.Size = New System.Drawing.Size(1403, 52)
        Me.BlendPanel2.TabIndex = 5
        '
        'GetPanel04
        '
        Me.GetPanel04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPanel04.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GetPanel04.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.GetPanel04.Location = New System.Drawing.Point(0, 51)
        Me.GetPanel04.Name = StringResources.GetString(729975816)
        Me.GetPanel04.Size = New System.Drawing.Size(1403, 1)
        Me.GetPanel04.TabIndex = 10
        '
        'GetLabel42
        '
        Me.GetLabel42.AutoSize = True
        Me.GetLabel42.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel42.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel42.Location = New System.Drawing.Point(5, 23)
        Me.GetLabel42.Name = StringResources.GetString(729956281)
        Me.GetLabel42.Size = New System.Drawing.Size(220, 13)
        Me.GetLabel42.TabIndex = 9
        Me.GetLabel42.Text = StringResources.GetString(729975835)
        Me.GetLabel42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLinkLabel11
        '
        Me.GetLinkLabel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLinkLabel11.AutoSize = True
        Me.GetLinkLabel11.BackColor = System.Drawing.Color.Transparent
        Me.GetLinkLabel11.Location = New System.Drawing.Point(1329, 6)
        Me.GetLinkLabel11.Name = StringResources.GetString(729975920)
        Me.GetLinkLabel11.Size = New System.Drawing.Size(71, 13)
        Me.GetLinkLabel11.TabIndex = 8
        Me.GetLinkLabel11.TabStop = True
        Me.GetLinkLabel11.Text = StringResources.GetString(729975876)
        '
        'GetLabel43
        '
        Me.GetLabel43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLabel43.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel43.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel43.Location = New System.Drawing.Point(466, 24)
        Me.GetLabel43.Name = StringResources.GetString(730002345)
        Me.GetLabel43.Size = New System.Drawing.Size(926, 13)
        Me.GetLabel43.TabIndex = 7
        Me.GetLabel43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel44
        '
        Me.GetLabel44.AutoSize = True
        Me.GetLabel44.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel44.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel44.Location = New System.Drawing.Point(362, 23)
        Me.GetLabel44.Name = StringResources.GetString(730002360)
        Me.GetLabel44.Size = New System.Drawing.Size(78, 13)
        Me.GetLabel44.TabIndex = 6
        Me.GetLabel44.Text = StringResources.GetString(730002305)
        Me.GetLabel44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel45
        '
        Me.GetLabel45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLabel45.AutoSize = True
        Me.GetLabel45.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel45.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel45.Location = New System.Drawing.Point(467, 6)
        Me.GetLabel45.Name = StringResources.GetString(730002410)
        Me.GetLabel45.Size = New System.Drawing.Size(79, 13)
        Me.GetLabel45.TabIndex = 4
        Me.GetLabel45.Text = StringResources.GetString(730002428)
        '
        'GetLabel46
        '
        Me.GetLabel46.AutoSize = True
        Me.GetLabel46.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel46.Image = CType(resources.GetObject(StringResources.GetString(730002369)), System.Drawing.Image)
        Me.GetLabel46.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel46.Location = New System.Drawing.Point(362, 6)
        Me.GetLabel46.Name = StringResources.GetString(730002215)
        Me.GetLabel46.Size = New System.Drawing.Size(97, 13)
        Me.GetLabel46.TabIndex = 3
        Me.GetLabel46.Text = StringResources.GetString(730002179)
        Me.GetLabel46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GetLabel47
        '
        Me.GetLabel47.AutoSize = True
        Me.GetLabel47.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel47.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel47.ForeColor = System.Drawing.Color.SteelBlue
        Me.GetLabel47.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel47.Location = New System.Drawing.Point(3, 3)
        Me.GetLabel47.Name = StringResources.GetString(730002286)
        Me.GetLabel47.Size = New System.Drawing.Size(128, 18)
        Me.GetLabel47.TabIndex = 0
        Me.GetLabel47.Text = StringResources.GetString(729956069)
        Me.GetLabel47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetHelpProvider01
        '
        Me.GetHelpProvider01.HelpNamespace = StringResources.GetString(730002249)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 300000
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1403, 818)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Sample Program Contoso"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.GetFlowLayoutPanel01.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.DetailPanel.PerformLayout()
        Me.ResultsPanel.ResumeLayout(False)
        Me.ResultsPanel.PerformLayout()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel01.ResumeLayout(False)
        Me.GetPanel01.PerformLayout()
        Me.GetFlowLayoutPanel11.ResumeLayout(False)
        Me.GetFlowLayoutPanel11.PerformLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel03.ResumeLayout(False)
        Me.GetPanel03.PerformLayout()
        Me.GetFlowLayoutPanel03.ResumeLayout(False)
        Me.GetFlowLayoutPanel03.PerformLayout()
        Me.GetFlowLayoutPanel04.ResumeLayout(False)
        Me.GetFlowLayoutPanel04.PerformLayout()
        CType(Me.GetPictureBox03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel02.ResumeLayout(False)
        Me.GetFlowLayoutPanel02.PerformLayout()
        Me.GetPanel05.ResumeLayout(False)
        Me.GetPanel05.PerformLayout()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarPanel.PerformLayout()
        CType(Me.GetPictureBox04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel02.ResumeLayout(False)
        Me.GetPanel02.PerformLayout()
        Me.GetFlowLayoutPanel05.ResumeLayout(False)
        Me.GetFlowLayoutPanel05.PerformLayout()
        Me.GetFlowLayoutPanel06.ResumeLayout(False)
        Me.GetFlowLayoutPanel06.PerformLayout()
        CType(Me.GetPictureBox02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel07.ResumeLayout(False)
        Me.GetFlowLayoutPanel07.PerformLayout()
        Me.GetPanel06.ResumeLayout(False)
        Me.GetPanel06.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        CType(Me.GetPictureBox05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel07.ResumeLayout(False)
        Me.GetPanel07.PerformLayout()
        Me.GetFlowLayoutPanel08.ResumeLayout(False)
        Me.GetFlowLayoutPanel08.PerformLayout()
        Me.GetFlowLayoutPanel09.ResumeLayout(False)
        Me.GetFlowLayoutPanel09.PerformLayout()
        CType(Me.GetPictureBox06, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel10.ResumeLayout(False)
        Me.GetFlowLayoutPanel10.PerformLayout()
        Me.BlendPanel2.ResumeLayout(False)
        Me.BlendPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
