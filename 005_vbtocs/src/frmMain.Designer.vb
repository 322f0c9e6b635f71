Imports System.Windows.Forms
Imports System
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GetStatusBar = New System.Windows.Forms.StatusStrip
        Me.GetStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.GetMainMenu = New System.Windows.Forms.MenuStrip
        Me.GetMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem47 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator48 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator49 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem51 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem52 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem53 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem54 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator55 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem56 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem57 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFirstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFifthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSixthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSecondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetSeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetEighthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetNinthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetTenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetEleventhMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetTwelfthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetThirteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFourteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFifteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetThirdSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetSixteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeventeenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFourthSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetEighteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetNineteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetTwentiethMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFifthSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetTwentyFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSplitPanel = New System.Windows.Forms.SplitContainer
        Me.GetBlendPanel1 = New VbPowerPack.BlendPanel
        Me.GetFlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetHighlightPanel5 = New HighlightPanel.HighlightPanel
        Me.GetImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.GetHighlightPanel4 = New HighlightPanel.HighlightPanel
        Me.GetHighlightPanel31 = New HighlightPanel.HighlightPanel
        Me.GetHighlightPanel3 = New HighlightPanel.HighlightPanel
        Me.GetHighlightPanel2 = New HighlightPanel.HighlightPanel
        Me.GetHighlightPanel6 = New HighlightPanel.HighlightPanel
        Me.GetPanel32 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel33 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel342 = New System.Windows.Forms.Label
        Me.GetLabel35 = New System.Windows.Forms.Label
        Me.GetPictureBox50 = New System.Windows.Forms.PictureBox
        Me.GetLabel36 = New System.Windows.Forms.Label
        Me.GetLabel37 = New System.Windows.Forms.Label
        Me.GetLabel38 = New System.Windows.Forms.Label
        Me.GetLabel39 = New System.Windows.Forms.Label
        Me.GetLabel40 = New System.Windows.Forms.Label
        Me.GetLabel41 = New System.Windows.Forms.Label
        Me.GetLabel42 = New System.Windows.Forms.Label
        Me.GetLabel43 = New System.Windows.Forms.Label
        Me.GetLinkLabel44 = New System.Windows.Forms.LinkLabel
        Me.GetLabel45 = New System.Windows.Forms.Label
        Me.GetLinkLabel46 = New System.Windows.Forms.LinkLabel
        Me.GetPanel1 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel44 = New System.Windows.Forms.Label
        Me.GetLabel34 = New System.Windows.Forms.Label
        Me.GetPictureBox02 = New System.Windows.Forms.PictureBox
        Me.GetLabel03 = New System.Windows.Forms.Label
        Me.GetLabel46 = New System.Windows.Forms.Label
        Me.GetLabel04 = New System.Windows.Forms.Label
        Me.GetLabel47 = New System.Windows.Forms.Label
        Me.GetLabel05 = New System.Windows.Forms.Label
        Me.GetLabel48 = New System.Windows.Forms.Label
        Me.GetLabel112 = New System.Windows.Forms.Label
        Me.GetLabel06 = New System.Windows.Forms.Label
        Me.GetLinkLabel22 = New System.Windows.Forms.LinkLabel
        Me.GetLabel07 = New System.Windows.Forms.Label
        Me.GetLinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GetPanel3 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel13 = New System.Windows.Forms.Label
        Me.GetLabel49 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox3 = New System.Windows.Forms.PictureBox
        Me.GetLabel20 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.GetLabel172 = New System.Windows.Forms.Label
        Me.GetLinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.GetLabel50 = New System.Windows.Forms.Label
        Me.GetLinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.GetPanel5 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel08 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel14 = New System.Windows.Forms.Label
        Me.GetLabel22 = New System.Windows.Forms.Label
        Me.GetLabel09 = New System.Windows.Forms.Label
        Me.GetPictureBox4 = New System.Windows.Forms.PictureBox
        Me.GetLabel102 = New System.Windows.Forms.Label
        Me.GetLabel51 = New System.Windows.Forms.Label
        Me.GetPanel2 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel92 = New System.Windows.Forms.Label
        Me.GetLabel262 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox2 = New System.Windows.Forms.PictureBox
        Me.GetLabel53 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel82 = New System.Windows.Forms.Label
        Me.GetLabel21 = New System.Windows.Forms.Label
        Me.GetLabel7 = New System.Windows.Forms.Label
        Me.GetLabel222 = New System.Windows.Forms.Label
        Me.GetLabel113 = New System.Windows.Forms.Label
        Me.GetLabel23 = New System.Windows.Forms.Label
        Me.GetLabel103 = New System.Windows.Forms.Label
        Me.GetLabel24 = New System.Windows.Forms.Label
        Me.GetLabel12 = New System.Windows.Forms.Label
        Me.GetLabel25 = New System.Windows.Forms.Label
        Me.GetLinkLabel32 = New System.Windows.Forms.LinkLabel
        Me.GetPanel22 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel12 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel26 = New System.Windows.Forms.Label
        Me.GetLabel132 = New System.Windows.Forms.Label
        Me.GetPictureBox1 = New System.Windows.Forms.PictureBox
        Me.GetLabel142 = New System.Windows.Forms.Label
        Me.GetLabel11 = New System.Windows.Forms.Label
        Me.GetLabel15 = New System.Windows.Forms.Label
        Me.GetLabel143 = New System.Windows.Forms.Label
        Me.GetLabel16 = New System.Windows.Forms.Label
        Me.GetLabel133 = New System.Windows.Forms.Label
        Me.GetLabel17 = New System.Windows.Forms.Label
        Me.GetLabel122 = New System.Windows.Forms.Label
        Me.GetLabel18 = New System.Windows.Forms.Label
        Me.GetLabel162 = New System.Windows.Forms.Label
        Me.GetLabel19 = New System.Windows.Forms.Label
        Me.GetLabel202 = New System.Windows.Forms.Label
        Me.GetLinkLabel52 = New System.Windows.Forms.LinkLabel
        Me.GetLabel212 = New System.Windows.Forms.Label
        Me.GetLinkLabel42 = New System.Windows.Forms.LinkLabel
        Me.GetPanel12 = New System.Windows.Forms.Panel
        Me.GetFlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel54 = New System.Windows.Forms.Label
        Me.GetLabel28 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetPictureBox = New System.Windows.Forms.PictureBox
        Me.GetLabel29 = New System.Windows.Forms.Label
        Me.GetFlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel
        Me.GetLabel8 = New System.Windows.Forms.Label
        Me.GetLabel30 = New System.Windows.Forms.Label
        Me.GetLabel9 = New System.Windows.Forms.Label
        Me.GetLabel55 = New System.Windows.Forms.Label
        Me.GetLabel10 = New System.Windows.Forms.Label
        Me.GetLabel32 = New System.Windows.Forms.Label
        Me.GetLinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.GetLabel33 = New System.Windows.Forms.Label
        Me.GetLinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.GetBlendPanel2 = New VbPowerPack.BlendPanel
        Me.GetPanel4 = New System.Windows.Forms.Panel
        Me.GetLabel1 = New System.Windows.Forms.Label
        Me.GetLinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.GetLabel2 = New System.Windows.Forms.Label
        Me.GetLabel3 = New System.Windows.Forms.Label
        Me.GetLabel4 = New System.Windows.Forms.Label
        Me.GetLabel5 = New System.Windows.Forms.Label
        Me.GetLabel6 = New System.Windows.Forms.Label
        Me.GetHelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GetStatusTimer = New System.Windows.Forms.Timer(Me._components)
        Me.GetStatusBar.SuspendLayout()
        Me.GetMainMenu.SuspendLayout()
        Me.GetSplitPanel.Panel1.SuspendLayout()
        Me.GetSplitPanel.Panel2.SuspendLayout()
        Me.GetSplitPanel.SuspendLayout()
        Me.GetBlendPanel1.SuspendLayout()
        Me.GetFlowLayoutPanel1.SuspendLayout()
        Me.GetPanel32.SuspendLayout()
        Me.GetFlowLayoutPanel33.SuspendLayout()
        CType(Me.GetPictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel1.SuspendLayout()
        Me.GetFlowLayoutPanel11.SuspendLayout()
        CType(Me.GetPictureBox02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel3.SuspendLayout()
        Me.GetFlowLayoutPanel3.SuspendLayout()
        Me.GetFlowLayoutPanel4.SuspendLayout()
        CType(Me.GetPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel2.SuspendLayout()
        Me.GetPanel5.SuspendLayout()
        Me.GetFlowLayoutPanel08.SuspendLayout()
        CType(Me.GetPictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel2.SuspendLayout()
        Me.GetFlowLayoutPanel5.SuspendLayout()
        Me.GetFlowLayoutPanel6.SuspendLayout()
        CType(Me.GetPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel7.SuspendLayout()
        Me.GetPanel22.SuspendLayout()
        Me.GetFlowLayoutPanel12.SuspendLayout()
        CType(Me.GetPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetPanel12.SuspendLayout()
        Me.GetFlowLayoutPanel8.SuspendLayout()
        Me.GetFlowLayoutPanel9.SuspendLayout()
        CType(Me.GetPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFlowLayoutPanel10.SuspendLayout()
        Me.GetBlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GetStatusBar
        '
        Me.GetStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetStatusLabel})
        Me.GetStatusBar.Location = New System.Drawing.Point(0, 796)
        Me.GetStatusBar.Name = "GetStatusBar"
        Me.GetStatusBar.Size = New System.Drawing.Size(1403, 22)
        Me.GetStatusBar.TabIndex = 1
        Me.GetStatusBar.Text = "GetStatusBar"
        '
        'GetStatusLabel
        '
        Me.GetStatusLabel.Name = "GetStatusLabel"
        Me.GetStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.GetStatusLabel.Text = "Mode"
        '
        'GetMainMenu
        '
        Me.GetMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem1, Me.GetMenuItem3, Me.GetMenuItem4, Me.GetMenuItem51})
        Me.GetMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.GetMainMenu.Name = "GetMainMenu"
        Me.GetMainMenu.Size = New System.Drawing.Size(1403, 24)
        Me.GetMainMenu.TabIndex = 3
        Me.GetMainMenu.Text = "GetMainMenu"
        '
        'GetMenuItem1
        '
        Me.GetMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem2})
        Me.GetMenuItem1.Name = "GetMenuItem1"
        Me.GetMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.GetMenuItem1.Text = "&File"
        '
        'GetMenuItem2
        '
        Me.GetMenuItem2.Image = ImageResources.ada()
        Me.GetMenuItem2.Name = "GetMenuItem2"
        Me.GetMenuItem2.Size = New System.Drawing.Size(92, 22)
        Me.GetMenuItem2.Text = "&New"
        '
        'GetMenuItem3
        '
        Me.GetMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem5, Me.GetMenuItem6, Me.GetMenuItem47, Me.GetSeparator48, Me.GetMenuItem23, Me.GetSeparator49, Me.GetMenuItem7})
        Me.GetMenuItem3.Name = "GetMenuItem3"
        Me.GetMenuItem3.Size = New System.Drawing.Size(61, 20)
        Me.GetMenuItem3.Text = StringTable.ahu(2089415940)
        '
        'GetMenuItem5
        '
        Me.GetMenuItem5.Image = CType(resources.GetObject(StringTable.ahu(2089416054)), System.Drawing.Image)
        Me.GetMenuItem5.Name = "GetMenuItem5"
        Me.GetMenuItem5.Size = New System.Drawing.Size(254, 22)
        Me.GetMenuItem5.Text = StringTable.ahu(2089416098)
        '
        'GetMenuItem6
        '
        Me.GetMenuItem6.Image = CType(resources.GetObject(StringTable.ahu(2089416076)), System.Drawing.Image)
        Me.GetMenuItem6.Name = "GetMenuItem6"
        Me.GetMenuItem6.Size = New System.Drawing.Size(254, 22)
        Me.GetMenuItem6.Text = StringTable.ahu(2089416232)
        '
        'GetMenuItem47
        '
        Me.GetMenuItem47.Image = ImageResources.aem()
        Me.GetMenuItem47.Name = "GetMenuItem47"
        Me.GetMenuItem47.Size = New System.Drawing.Size(254, 22)
        Me.GetMenuItem47.Text = StringTable.ahu(2089416304)
        '
        'GetSeparator48
        '
        Me.GetSeparator48.Name = "GetSeparator48"
        Me.GetSeparator48.Size = New System.Drawing.Size(251, 6)
        '
        'GetMenuItem23
        '
        Me.GetMenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem24, Me.GetMenuItem25, Me.GetMenuItem26, Me.GetMenuItem27, Me.GetMenuItem28, Me.GetSeparator29, Me.GetMenuItem30})
        Me.GetMenuItem23.Image = ImageResources.ado()
        Me.GetMenuItem23.Name = "GetMenuItem23"
        Me.GetMenuItem23.Size = New System.Drawing.Size(254, 22)
        Me.GetMenuItem23.Text = StringTable.ahu(2089416327)
        '
        'GetMenuItem24
        '
        Me.GetMenuItem24.Name = "GetMenuItem24"
        Me.GetMenuItem24.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem24.Text = StringTable.ahu(2089416384)
        '
        'GetMenuItem25
        '
        Me.GetMenuItem25.Name = "GetMenuItem25"
        Me.GetMenuItem25.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem25.Text = StringTable.ahu(2089416464)
        '
        'GetMenuItem26
        '
        Me.GetMenuItem26.Name = "GetMenuItem26"
        Me.GetMenuItem26.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem26.Text = StringTable.ahu(2089416544)
        '
        'GetMenuItem27
        '
        Me.GetMenuItem27.Name = "GetMenuItem27"
        Me.GetMenuItem27.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem27.Text = StringTable.ahu(2089416624)
        '
        'GetMenuItem28
        '
        Me.GetMenuItem28.Name = "GetMenuItem28"
        Me.GetMenuItem28.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem28.Text = StringTable.ahu(2089416576)
        '
        'GetSeparator29
        '
        Me.GetSeparator29.Name = "GetSeparator29"
        Me.GetSeparator29.Size = New System.Drawing.Size(117, 6)
        '
        'GetMenuItem30
        '
        Me.GetMenuItem30.Name = "GetMenuItem30"
        Me.GetMenuItem30.Size = New System.Drawing.Size(120, 22)
        Me.GetMenuItem30.Text = StringTable.ahu(2089414712)
        '
        'GetSeparator49
        '
        Me.GetSeparator49.Name = "GetSeparator49"
        Me.GetSeparator49.Size = New System.Drawing.Size(251, 6)
        '
        'GetMenuItem7
        '
        Me.GetMenuItem7.Image = CType(resources.GetObject(StringTable.ahu(2089414671)), System.Drawing.Image)
        Me.GetMenuItem7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem7.Name = "GetMenuItem7"
        Me.GetMenuItem7.Size = New System.Drawing.Size(254, 22)
        Me.GetMenuItem7.Text = StringTable.ahu(2089414839)
        '
        'GetMenuItem4
        '
        Me.GetMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem8, Me.GetMenuItem9, Me.GetSeparator1, Me.GetMenuItem10, Me.GetMenuItem11, Me.GetSeparator3, Me.GetMenuItem13, Me.GetSeparator2, Me.GetMenuItem12})
        Me.GetMenuItem4.Name = "GetMenuItem4"
        Me.GetMenuItem4.Size = New System.Drawing.Size(44, 20)
        Me.GetMenuItem4.Text = "View"
        '
        'GetMenuItem8
        '
        Me.GetMenuItem8.Image = ImageResources.adv()
        Me.GetMenuItem8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem8.Name = "GetMenuItem8"
        Me.GetMenuItem8.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem8.Text = "Undo"
        '
        'GetMenuItem9
        '
        Me.GetMenuItem9.Image = ImageResources.adu()
        Me.GetMenuItem9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem9.Name = "GetMenuItem9"
        Me.GetMenuItem9.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem9.Text = "Redo"
        '
        'GetSeparator1
        '
        Me.GetSeparator1.Name = "GetSeparator1"
        Me.GetSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'GetMenuItem10
        '
        Me.GetMenuItem10.Image = CType(resources.GetObject(StringTable.ahu(2089414945)), System.Drawing.Image)
        Me.GetMenuItem10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem10.Name = "GetMenuItem10"
        Me.GetMenuItem10.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem10.Text = StringTable.ahu(2089415101)
        '
        'GetMenuItem11
        '
        Me.GetMenuItem11.Image = ImageResources.adz()
        Me.GetMenuItem11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem11.Name = "GetMenuItem11"
        Me.GetMenuItem11.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem11.Text = StringTable.ahu(2089415049)
        '
        'GetSeparator3
        '
        Me.GetSeparator3.Name = "GetSeparator3"
        Me.GetSeparator3.Size = New System.Drawing.Size(230, 6)
        '
        'GetMenuItem13
        '
        Me.GetMenuItem13.Image = ImageResources.adw()
        Me.GetMenuItem13.Name = "GetMenuItem13"
        Me.GetMenuItem13.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem13.Text = StringTable.ahu(2089415215)
        '
        'GetSeparator2
        '
        Me.GetSeparator2.Name = "GetSeparator2"
        Me.GetSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'GetMenuItem12
        '
        Me.GetMenuItem12.Image = ImageResources.adx()
        Me.GetMenuItem12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetMenuItem12.Name = "GetMenuItem12"
        Me.GetMenuItem12.Size = New System.Drawing.Size(233, 22)
        Me.GetMenuItem12.Text = StringTable.ahu(2089415246)
        '
        'GetMenuItem51
        '
        Me.GetMenuItem51.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem52, Me.GetMenuItem53, Me.GetMenuItem54, Me.GetSeparator55, Me.GetMenuItem56, Me.GetMenuItem57, Me.GetFirstMenuItem, Me.GetFirstSeparator, Me.GetThirdMenuItem, Me.GetSixthMenuItem, Me.GetSecondSeparator, Me.GetSeventhMenuItem, Me.GetTenthMenuItem, Me.GetFifteenthMenuItem, Me.GetThirdSeparator, Me.GetSixteenthMenuItem, Me.GetSeventeenthMenuItem, Me.GetFourthSeparator, Me.GetEighteenthMenuItem, Me.GetNineteenthMenuItem, Me.GetTwentiethMenuItem, Me.GetFifthSeparator, Me.GetTwentyFirstMenuItem})
        Me.GetMenuItem51.Name = "GetMenuItem51"
        Me.GetMenuItem51.Size = New System.Drawing.Size(50, 20)
        Me.GetMenuItem51.Text = "&Help"
        '
        'GetMenuItem52
        '
        Me.GetMenuItem52.Image = CType(resources.GetObject(StringTable.ahu(2089415422)), System.Drawing.Image)
        Me.GetMenuItem52.Name = "GetMenuItem52"
        Me.GetMenuItem52.Size = New System.Drawing.Size(283, 22)
        Me.GetMenuItem52.Text = StringTable.ahu(2089415470)
        '
        'GetMenuItem53
        '
        Me.GetMenuItem53.Image = CType(resources.GetObject(StringTable.ahu(2089415448)), System.Drawing.Image)
        Me.GetMenuItem53.Name = "GetMenuItem53"
        Me.GetMenuItem53.Size = New System.Drawing.Size(283, 22)
        Me.GetMenuItem53.Text = StringTable.ahu(2089410180)
        '
        'GetMenuItem54
        '
        Me.GetMenuItem54.Image = CType(resources.GetObject(StringTable.ahu(2089415490)), System.Drawing.Image)
        Me.GetMenuItem54.Name = "GetMenuItem54"
        Me.GetMenuItem54.Size = New System.Drawing.Size(283, 22)
        Me.GetMenuItem54.Text = StringTable.ahu(2089364270)
        '
        'GetSeparator55
        '
        Me.GetSeparator55.Name = "GetSeparator55"
        Me.GetSeparator55.Size = New System.Drawing.Size(280, 6)
        '
        'GetMenuItem56
        '
        Me.GetMenuItem56.Name = "GetMenuItem56"
        Me.GetMenuItem56.Size = New System.Drawing.Size(283, 22)
        Me.GetMenuItem56.Text = StringTable.ahu(2089417759)
        '
        'GetMenuItem57
        '
        Me.GetMenuItem57.Name = "GetMenuItem57"
        Me.GetMenuItem57.Size = New System.Drawing.Size(283, 22)
        Me.GetMenuItem57.Text = StringTable.ahu(2089417827)
        '
        'GetFirstMenuItem
        '
        Me.GetFirstMenuItem.Name = "GetFirstMenuItem"
        Me.GetFirstMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetFirstMenuItem.Text = StringTable.ahu(2089417875)
        '
        'GetFirstSeparator
        '
        Me.GetFirstSeparator.Name = "GetFirstSeparator"
        Me.GetFirstSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'GetThirdMenuItem
        '
        Me.GetThirdMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetFourthMenuItem, Me.GetFifthMenuItem})
        Me.GetThirdMenuItem.Name = "GetThirdMenuItem"
        Me.GetThirdMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetThirdMenuItem.Text = StringTable.ahu(2089417925)
        '
        'GetFourthMenuItem
        '
        Me.GetFourthMenuItem.CheckOnClick = True
        Me.GetFourthMenuItem.Name = "GetFourthMenuItem"
        Me.GetFourthMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.GetFourthMenuItem.Text = StringTable.ahu(2089418005)
        '
        'GetFifthMenuItem
        '
        Me.GetFifthMenuItem.CheckOnClick = True
        Me.GetFifthMenuItem.Name = "GetFifthMenuItem"
        Me.GetFifthMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.GetFifthMenuItem.Text = StringTable.ahu(2089418093)
        '
        'GetSixthMenuItem
        '
        Me.GetSixthMenuItem.Name = "GetSixthMenuItem"
        Me.GetSixthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetSixthMenuItem.Text = StringTable.ahu(2089418169)
        '
        'GetSecondSeparator
        '
        Me.GetSecondSeparator.Name = "GetSecondSeparator"
        Me.GetSecondSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'GetSeventhMenuItem
        '
        Me.GetSeventhMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetEighthMenuItem, Me.GetNinthMenuItem})
        Me.GetSeventhMenuItem.Image = ImageResources.adc()
        Me.GetSeventhMenuItem.Name = "GetSeventhMenuItem"
        Me.GetSeventhMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetSeventhMenuItem.Text = StringTable.ahu(2089418189)
        '
        'GetEighthMenuItem
        '
        Me.GetEighthMenuItem.Image = ImageResources.adc()
        Me.GetEighthMenuItem.Name = "GetEighthMenuItem"
        Me.GetEighthMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.GetEighthMenuItem.Text = StringTable.ahu(2089418258)
        '
        'GetNinthMenuItem
        '
        Me.GetNinthMenuItem.Image = ImageResources.aeb()
        Me.GetNinthMenuItem.Name = "GetNinthMenuItem"
        Me.GetNinthMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.GetNinthMenuItem.Text = StringTable.ahu(2089418331)
        '
        'GetTenthMenuItem
        '
        Me.GetTenthMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetEleventhMenuItem, Me.GetTwelfthMenuItem, Me.GetThirteenthMenuItem, Me.GetFourteenthMenuItem})
        Me.GetTenthMenuItem.Name = "GetTenthMenuItem"
        Me.GetTenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetTenthMenuItem.Text = StringTable.ahu(2089418396)
        '
        'GetEleventhMenuItem
        '
        Me.GetEleventhMenuItem.CheckOnClick = True
        Me.GetEleventhMenuItem.Name = "GetEleventhMenuItem"
        Me.GetEleventhMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GetEleventhMenuItem.Text = StringTable.ahu(2089418462)
        '
        'GetTwelfthMenuItem
        '
        Me.GetTwelfthMenuItem.CheckOnClick = True
        Me.GetTwelfthMenuItem.Name = "GetTwelfthMenuItem"
        Me.GetTwelfthMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GetTwelfthMenuItem.Text = StringTable.ahu(2089418526)
        '
        'GetThirteenthMenuItem
        '
        Me.GetThirteenthMenuItem.CheckOnClick = True
        Me.GetThirteenthMenuItem.Name = "GetThirteenthMenuItem"
        Me.GetThirteenthMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GetThirteenthMenuItem.Text = StringTable.ahu(2089418590)
        '
        'GetFourteenthMenuItem
        '
        Me.GetFourteenthMenuItem.CheckOnClick = True
        Me.GetFourteenthMenuItem.Name = "GetFourteenthMenuItem"
        Me.GetFourteenthMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GetFourteenthMenuItem.Text = StringTable.ahu(2089418654)
        '
        'GetFifteenthMenuItem
        '
        Me.GetFifteenthMenuItem.Name = "GetFifteenthMenuItem"
        Me.GetFifteenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetFifteenthMenuItem.Text = StringTable.ahu(2089418717)
        '
        'GetThirdSeparator
        '
        Me.GetThirdSeparator.Name = "GetThirdSeparator"
        Me.GetThirdSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'GetSixteenthMenuItem
        '
        Me.GetSixteenthMenuItem.Name = "GetSixteenthMenuItem"
        Me.GetSixteenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetSixteenthMenuItem.Text = StringTable.ahu(2089416709)
        '
        'GetSeventeenthMenuItem
        '
        Me.GetSeventeenthMenuItem.Name = "GetSeventeenthMenuItem"
        Me.GetSeventeenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetSeventeenthMenuItem.Text = StringTable.ahu(2089360547)
        '
        'GetFourthSeparator
        '
        Me.GetFourthSeparator.Name = "GetFourthSeparator"
        Me.GetFourthSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'GetEighteenthMenuItem
        '
        Me.GetEighteenthMenuItem.Name = "GetEighteenthMenuItem"
        Me.GetEighteenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetEighteenthMenuItem.Text = StringTable.ahu(2089416955)
        '
        'GetNineteenthMenuItem
        '
        Me.GetNineteenthMenuItem.Name = "GetNineteenthMenuItem"
        Me.GetNineteenthMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetNineteenthMenuItem.Text = StringTable.ahu(2089403588)
        '
        'GetTwentiethMenuItem
        '
        Me.GetTwentiethMenuItem.Name = "GetTwentiethMenuItem"
        Me.GetTwentiethMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetTwentiethMenuItem.Text = StringTable.ahu(2089416976)
        '
        'GetFifthSeparator
        '
        Me.GetFifthSeparator.Name = "GetFifthSeparator"
        Me.GetFifthSeparator.Size = New System.Drawing.Size(280, 6)
        '
        'GetTwentyFirstMenuItem
        '
        Me.GetTwentyFirstMenuItem.Name = "GetTwentyFirstMenuItem"
        Me.GetTwentyFirstMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.GetTwentyFirstMenuItem.Text = StringTable.ahu(2089384086)
        '
        'GetSplitPanel
        '
        Me.GetSplitPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetSplitPanel.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.GetSplitPanel.Location = New System.Drawing.Point(0, 75)
        Me.GetSplitPanel.Name = "GetSplitPanel"
        '
        'GetSplitPanel.Panel1
        '
        Me.GetSplitPanel.Panel1.Controls.Add(Me.GetBlendPanel1)
        '
        'GetSplitPanel.Panel2
        '
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel32)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel1)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel3)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel5)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel2)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel22)
        Me.GetSplitPanel.Panel2.Controls.Add(Me.GetPanel12)
        Me.GetSplitPanel.Size = New System.Drawing.Size(1403, 718)
        Me.GetSplitPanel.SplitterDistance = 302
        Me.GetSplitPanel.SplitterWidth = 3
        Me.GetSplitPanel.TabIndex = 4
        '
        'GetBlendPanel1
        '
        Me.GetBlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control)
        Me.GetBlendPanel1.Controls.Add(Me.GetFlowLayoutPanel1)
        Me.GetBlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetBlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GetBlendPanel1.Name = "GetBlendPanel1"
        Me.GetBlendPanel1.Size = New System.Drawing.Size(302, 718)
        Me.GetBlendPanel1.TabIndex = 0
        '
        'GetFlowLayoutPanel1
        '
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel5)
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel4)
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel31)
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel3)
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel2)
        Me.GetFlowLayoutPanel1.Controls.Add(Me.GetHighlightPanel6)
        Me.GetFlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GetFlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GetFlowLayoutPanel1.Name = "GetFlowLayoutPanel1"
        Me.GetFlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.GetFlowLayoutPanel1.Size = New System.Drawing.Size(301, 718)
        Me.GetFlowLayoutPanel1.TabIndex = 19
        '
        'GetHighlightPanel5
        '
        Me.GetHighlightPanel5.Clicked = False
        Me.GetHighlightPanel5.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel5.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel5.Description = "Screen Description"
        Me.GetHighlightPanel5.HighlightColor = System.Drawing.Color.White
        Me.GetHighlightPanel5.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel5.Icon = CType(resources.GetObject("pnElemScreen.Icon"), System.Drawing.Image)
        Me.GetHighlightPanel5.IconImageIndex = 27
        Me.GetHighlightPanel5.IconImageList = Me.GetImageList
        Me.GetHighlightPanel5.Location = New System.Drawing.Point(3, 8)
        Me.GetHighlightPanel5.Name = "GetHighlightPanel5"
        Me.GetHighlightPanel5.RelatedPanels = Nothing
        Me.GetHighlightPanel5.Size = New System.Drawing.Size(296, 56)
        Me.GetHighlightPanel5.TabIndex = 18
        Me.GetHighlightPanel5.Tag = "Screen"
        Me.GetHighlightPanel5.Title = "Screen"
        Me.GetHighlightPanel5.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel5.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GetImageList
        '
        Me.GetImageList.ImageStream = CType(resources.GetObject("imlTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.GetImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.GetImageList.Images.SetKeyName(0, "")
        Me.GetImageList.Images.SetKeyName(1, "")
        Me.GetImageList.Images.SetKeyName(2, "")
        Me.GetImageList.Images.SetKeyName(3, "")
        Me.GetImageList.Images.SetKeyName(4, "")
        Me.GetImageList.Images.SetKeyName(5, "")
        Me.GetImageList.Images.SetKeyName(6, "")
        Me.GetImageList.Images.SetKeyName(7, "")
        Me.GetImageList.Images.SetKeyName(8, "")
        Me.GetImageList.Images.SetKeyName(9, "")
        Me.GetImageList.Images.SetKeyName(10, "")
        Me.GetImageList.Images.SetKeyName(11, "")
        Me.GetImageList.Images.SetKeyName(12, "")
        Me.GetImageList.Images.SetKeyName(13, "")
        Me.GetImageList.Images.SetKeyName(14, "")
        Me.GetImageList.Images.SetKeyName(15, "")
        Me.GetImageList.Images.SetKeyName(16, "")
        Me.GetImageList.Images.SetKeyName(17, "")
        Me.GetImageList.Images.SetKeyName(18, "")
        Me.GetImageList.Images.SetKeyName(19, "")
        Me.GetImageList.Images.SetKeyName(20, "")
        Me.GetImageList.Images.SetKeyName(21, "")
        Me.GetImageList.Images.SetKeyName(22, "")
        Me.GetImageList.Images.SetKeyName(23, "")
        Me.GetImageList.Images.SetKeyName(24, "")
        Me.GetImageList.Images.SetKeyName(25, StringTable.ahu(2089417466))
        Me.GetImageList.Images.SetKeyName(26, "addscreen.png")
        Me.GetImageList.Images.SetKeyName(27, "elemscreen.png")
        Me.GetImageList.Images.SetKeyName(28, "elemview.png")
        Me.GetImageList.Images.SetKeyName(29, "elemlayer.png")
        Me.GetImageList.Images.SetKeyName(30, "elementemplate.png")
        '
        'GetHighlightPanel4
        '
        Me.GetHighlightPanel4.Clicked = False
        Me.GetHighlightPanel4.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel4.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel4.Description = "End Event Description"
        Me.GetHighlightPanel4.HighlightColor = System.Drawing.Color.White
        Me.GetHighlightPanel4.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel4.Icon = CType(resources.GetObject("pnElemEndevent.Icon"), System.Drawing.Image)
        Me.GetHighlightPanel4.IconImageIndex = 28
        Me.GetHighlightPanel4.IconImageList = Me.GetImageList
        Me.GetHighlightPanel4.Location = New System.Drawing.Point(3, 70)
        Me.GetHighlightPanel4.Name = "GetHighlightPanel4"
        Me.GetHighlightPanel4.RelatedPanels = Nothing
        Me.GetHighlightPanel4.Size = New System.Drawing.Size(296, 68)
        Me.GetHighlightPanel4.TabIndex = 19
        Me.GetHighlightPanel4.Tag = "End Event"
        Me.GetHighlightPanel4.Title = "End Event"
        Me.GetHighlightPanel4.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel4.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GetHighlightPanel31
        '
        Me.GetHighlightPanel31.Clicked = False
        Me.GetHighlightPanel31.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel31.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.GetHighlightPanel31.Description = "Properties"
        Me.GetHighlightPanel31.HighlightColor = System.Drawing.Color.LightYellow
        Me.GetHighlightPanel31.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GetHighlightPanel31.Icon = ImageResources.aem()
        Me.GetHighlightPanel31.IconImageIndex = 0
        Me.GetHighlightPanel31.IconImageList = Nothing
        Me.GetHighlightPanel31.Location = New System.Drawing.Point(3, 144)
        Me.GetHighlightPanel31.Name = "GetHighlightPanel31"
        Me.GetHighlightPanel31.RelatedPanels = Nothing
        Me.GetHighlightPanel31.Size = New System.Drawing.Size(298, 43)
        Me.GetHighlightPanel31.TabIndex = 23
        Me.GetHighlightPanel31.Tag = "Properties"
        Me.GetHighlightPanel31.Title = "Properties"
        Me.GetHighlightPanel31.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel31.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'GetHighlightPanel3
        '
        Me.GetHighlightPanel3.Clicked = False
        Me.GetHighlightPanel3.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel3.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel3.Description = "Layer Description"
        Me.GetHighlightPanel3.HighlightColor = System.Drawing.Color.White
        Me.GetHighlightPanel3.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel3.Icon = CType(resources.GetObject("pnElemLayer.Icon"), System.Drawing.Image)
        Me.GetHighlightPanel3.IconImageIndex = 26
        Me.GetHighlightPanel3.IconImageList = Me.GetImageList
        Me.GetHighlightPanel3.Location = New System.Drawing.Point(3, 193)
        Me.GetHighlightPanel3.Name = "GetHighlightPanel3"
        Me.GetHighlightPanel3.RelatedPanels = Nothing
        Me.GetHighlightPanel3.Size = New System.Drawing.Size(296, 56)
        Me.GetHighlightPanel3.TabIndex = 20
        Me.GetHighlightPanel3.Tag = "Layer"
        Me.GetHighlightPanel3.Title = "Layer"
        Me.GetHighlightPanel3.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel3.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GetHighlightPanel2
        '
        Me.GetHighlightPanel2.Clicked = False
        Me.GetHighlightPanel2.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel2.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel2.Description = "View Description"
        Me.GetHighlightPanel2.HighlightColor = System.Drawing.Color.White
        Me.GetHighlightPanel2.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel2.Icon = CType(resources.GetObject("pnElemView.Icon"), System.Drawing.Image)
        Me.GetHighlightPanel2.IconImageIndex = 29
        Me.GetHighlightPanel2.IconImageList = Me.GetImageList
        Me.GetHighlightPanel2.Location = New System.Drawing.Point(3, 255)
        Me.GetHighlightPanel2.Name = "GetHighlightPanel2"
        Me.GetHighlightPanel2.RelatedPanels = Nothing
        Me.GetHighlightPanel2.Size = New System.Drawing.Size(296, 43)
        Me.GetHighlightPanel2.TabIndex = 21
        Me.GetHighlightPanel2.Tag = "View"
        Me.GetHighlightPanel2.Title = "View"
        Me.GetHighlightPanel2.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GetHighlightPanel6
        '
        Me.GetHighlightPanel6.Clicked = False
        Me.GetHighlightPanel6.DescColor = System.Drawing.Color.Black
        Me.GetHighlightPanel6.DescFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel6.Description = "Element Template Description"
        Me.GetHighlightPanel6.HighlightColor = System.Drawing.Color.White
        Me.GetHighlightPanel6.HighlightTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHighlightPanel6.Icon = CType(resources.GetObject("pnElemElmtemplate.Icon"), System.Drawing.Image)
        Me.GetHighlightPanel6.IconImageIndex = 30
        Me.GetHighlightPanel6.IconImageList = Me.GetImageList
        Me.GetHighlightPanel6.Location = New System.Drawing.Point(3, 304)
        Me.GetHighlightPanel6.Name = "GetHighlightPanel6"
        Me.GetHighlightPanel6.RelatedPanels = Nothing
        Me.GetHighlightPanel6.Size = New System.Drawing.Size(296, 56)
        Me.GetHighlightPanel6.TabIndex = 22
        Me.GetHighlightPanel6.Tag = "Element Template"
        Me.GetHighlightPanel6.Title = "Element Template"
        Me.GetHighlightPanel6.TitleColor = System.Drawing.Color.Navy
        Me.GetHighlightPanel6.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GetPanel32
        '
        Me.GetPanel32.BackColor = System.Drawing.Color.White
        Me.GetPanel32.Controls.Add(Me.GetFlowLayoutPanel33)
        Me.GetPanel32.Location = New System.Drawing.Point(75, 279)
        Me.GetPanel32.Name = "GetPanel32"
        Me.GetPanel32.Size = New System.Drawing.Size(197, 107)
        Me.GetPanel32.TabIndex = 7
        '
        'GetFlowLayoutPanel33
        '
        Me.GetFlowLayoutPanel33.AutoSize = True
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel342)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel35)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetPictureBox50)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel36)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel37)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel38)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel39)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel40)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel41)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel42)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel43)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLinkLabel44)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLabel45)
        Me.GetFlowLayoutPanel33.Controls.Add(Me.GetLinkLabel46)
        Me.GetFlowLayoutPanel33.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel33.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel33.Name = "GetFlowLayoutPanel33"
        Me.GetFlowLayoutPanel33.Size = New System.Drawing.Size(593, 356)
        Me.GetFlowLayoutPanel33.TabIndex = 17
        Me.GetFlowLayoutPanel33.WrapContents = False
        '
        'GetLabel342
        '
        Me.GetLabel342.AutoSize = True
        Me.GetLabel342.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel342.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel342.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel342.Name = "GetLabel342"
        Me.GetLabel342.Size = New System.Drawing.Size(346, 20)
        Me.GetLabel342.TabIndex = 0
        Me.GetLabel342.Text = "Screen Code"
        '
        'GetLabel35
        '
        Me.GetLabel35.AutoSize = True
        Me.GetLabel35.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel35.Name = "GetLabel35"
        Me.GetLabel35.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel35.TabIndex = 19
        Me.GetLabel35.Text = "None"
        '
        'GetPictureBox50
        '
        Me.GetPictureBox50.Image = CType(resources.GetObject("pctViewCode.Image"), System.Drawing.Image)
        Me.GetPictureBox50.InitialImage = CType(resources.GetObject("pctViewCode.InitialImage"), System.Drawing.Image)
        Me.GetPictureBox50.Location = New System.Drawing.Point(3, 36)
        Me.GetPictureBox50.Name = "GetPictureBox50"
        Me.GetPictureBox50.Size = New System.Drawing.Size(294, 90)
        Me.GetPictureBox50.TabIndex = 10
        Me.GetPictureBox50.TabStop = False
        '
        'GetLabel36
        '
        Me.GetLabel36.AutoSize = True
        Me.GetLabel36.Location = New System.Drawing.Point(3, 129)
        Me.GetLabel36.Name = "GetLabel36"
        Me.GetLabel36.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel36.TabIndex = 20
        Me.GetLabel36.Text = "None"
        '
        'GetLabel37
        '
        Me.GetLabel37.AutoSize = True
        Me.GetLabel37.Image = ImageResources.adf()
        Me.GetLabel37.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel37.Location = New System.Drawing.Point(3, 142)
        Me.GetLabel37.Name = "GetLabel37"
        Me.GetLabel37.Size = New System.Drawing.Size(350, 13)
        Me.GetLabel37.TabIndex = 6
        Me.GetLabel37.Text = "Tool tip"
        Me.GetLabel37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel38
        '
        Me.GetLabel38.AutoSize = True
        Me.GetLabel38.Location = New System.Drawing.Point(3, 155)
        Me.GetLabel38.Name = "GetLabel38"
        Me.GetLabel38.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel38.TabIndex = 21
        Me.GetLabel38.Text = "None"
        '
        'GetLabel39
        '
        Me.GetLabel39.AutoSize = True
        Me.GetLabel39.Image = ImageResources.adf()
        Me.GetLabel39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel39.Location = New System.Drawing.Point(3, 168)
        Me.GetLabel39.Name = "GetLabel39"
        Me.GetLabel39.Size = New System.Drawing.Size(321, 13)
        Me.GetLabel39.TabIndex = 3
        Me.GetLabel39.Text = "Label"
        Me.GetLabel39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel40
        '
        Me.GetLabel40.AutoSize = True
        Me.GetLabel40.Location = New System.Drawing.Point(3, 181)
        Me.GetLabel40.Name = "GetLabel40"
        Me.GetLabel40.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel40.TabIndex = 22
        Me.GetLabel40.Text = "None"
        '
        'GetLabel41
        '
        Me.GetLabel41.AutoSize = True
        Me.GetLabel41.Image = ImageResources.adf()
        Me.GetLabel41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel41.Location = New System.Drawing.Point(3, 194)
        Me.GetLabel41.Name = "GetLabel41"
        Me.GetLabel41.Size = New System.Drawing.Size(185, 13)
        Me.GetLabel41.TabIndex = 4
        Me.GetLabel41.Text = "Log to Database"
        Me.GetLabel41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel42
        '
        Me.GetLabel42.AutoSize = True
        Me.GetLabel42.Location = New System.Drawing.Point(3, 207)
        Me.GetLabel42.Name = "GetLabel42"
        Me.GetLabel42.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel42.TabIndex = 23
        Me.GetLabel42.Text = "None"
        '
        'GetLabel43
        '
        Me.GetLabel43.AutoSize = True
        Me.GetLabel43.Location = New System.Drawing.Point(3, 220)
        Me.GetLabel43.Name = "GetLabel43"
        Me.GetLabel43.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel43.TabIndex = 26
        Me.GetLabel43.Text = "None"
        '
        'GetLinkLabel44
        '
        Me.GetLinkLabel44.AutoSize = True
        Me.GetLinkLabel44.Location = New System.Drawing.Point(3, 233)
        Me.GetLinkLabel44.Name = "GetLinkLabel44"
        Me.GetLinkLabel44.Size = New System.Drawing.Size(110, 13)
        Me.GetLinkLabel44.TabIndex = 7
        Me.GetLinkLabel44.TabStop = True
        Me.GetLinkLabel44.Text = "Edit Event Handler"
        '
        'GetLabel45
        '
        Me.GetLabel45.AutoSize = True
        Me.GetLabel45.Location = New System.Drawing.Point(3, 246)
        Me.GetLabel45.Name = "GetLabel45"
        Me.GetLabel45.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel45.TabIndex = 27
        Me.GetLabel45.Text = "None"
        '
        'GetLinkLabel46
        '
        Me.GetLinkLabel46.AutoSize = True
        Me.GetLinkLabel46.Location = New System.Drawing.Point(3, 259)
        Me.GetLinkLabel46.Name = "GetLinkLabel46"
        Me.GetLinkLabel46.Size = New System.Drawing.Size(136, 13)
        Me.GetLinkLabel46.TabIndex = 8
        Me.GetLinkLabel46.TabStop = True
        Me.GetLinkLabel46.Text = "Generate Code..."
        '
        'GetPanel1
        '
        Me.GetPanel1.BackColor = System.Drawing.Color.White
        Me.GetPanel1.Controls.Add(Me.GetFlowLayoutPanel11)
        Me.GetPanel1.Location = New System.Drawing.Point(95, 441)
        Me.GetPanel1.Name = "GetPanel1"
        Me.GetPanel1.Size = New System.Drawing.Size(622, 207)
        Me.GetPanel1.TabIndex = 3
        '
        'GetFlowLayoutPanel11
        '
        Me.GetFlowLayoutPanel11.AutoSize = True
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel44)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel34)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetPictureBox02)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel03)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel46)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel04)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel47)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel05)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel48)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel112)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel06)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLinkLabel22)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLabel07)
        Me.GetFlowLayoutPanel11.Controls.Add(Me.GetLinkLabel1)
        Me.GetFlowLayoutPanel11.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel11.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel11.Name = "GetFlowLayoutPanel11"
        Me.GetFlowLayoutPanel11.Size = New System.Drawing.Size(528, 477)
        Me.GetFlowLayoutPanel11.TabIndex = 22
        Me.GetFlowLayoutPanel11.WrapContents = False
        '
        'GetLabel44
        '
        Me.GetLabel44.AutoSize = True
        Me.GetLabel44.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel44.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel44.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel44.Name = "GetLabel44"
        Me.GetLabel44.Size = New System.Drawing.Size(318, 20)
        Me.GetLabel44.TabIndex = 0
        Me.GetLabel44.Text = "End Event"
        '
        'GetLabel34
        '
        Me.GetLabel34.AutoSize = True
        Me.GetLabel34.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel34.Name = "GetLabel34"
        Me.GetLabel34.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel34.TabIndex = 17
        Me.GetLabel34.Text = "None"
        '
        'GetPictureBox02
        '
        Me.GetPictureBox02.Image = CType(resources.GetObject("pctEndEventCode.Image"), System.Drawing.Image)
        Me.GetPictureBox02.Location = New System.Drawing.Point(3, 36)
        Me.GetPictureBox02.Name = "GetPictureBox02"
        Me.GetPictureBox02.Size = New System.Drawing.Size(399, 130)
        Me.GetPictureBox02.TabIndex = 23
        Me.GetPictureBox02.TabStop = False
        '
        'GetLabel03
        '
        Me.GetLabel03.AutoSize = True
        Me.GetLabel03.Location = New System.Drawing.Point(3, 169)
        Me.GetLabel03.Name = "GetLabel03"
        Me.GetLabel03.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel03.TabIndex = 24
        Me.GetLabel03.Text = "None"
        '
        'GetLabel46
        '
        Me.GetLabel46.AutoSize = True
        Me.GetLabel46.Image = ImageResources.adf()
        Me.GetLabel46.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel46.Location = New System.Drawing.Point(3, 182)
        Me.GetLabel46.Name = "GetLabel46"
        Me.GetLabel46.Size = New System.Drawing.Size(344, 13)
        Me.GetLabel46.TabIndex = 6
        Me.GetLabel46.Text = "Required Field List"
        Me.GetLabel46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel04
        '
        Me.GetLabel04.AutoSize = True
        Me.GetLabel04.Location = New System.Drawing.Point(3, 195)
        Me.GetLabel04.Name = "GetLabel04"
        Me.GetLabel04.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel04.TabIndex = 25
        Me.GetLabel04.Text = "None"
        '
        'GetLabel47
        '
        Me.GetLabel47.AutoSize = True
        Me.GetLabel47.Image = ImageResources.adf()
        Me.GetLabel47.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel47.Location = New System.Drawing.Point(3, 208)
        Me.GetLabel47.Name = "GetLabel47"
        Me.GetLabel47.Size = New System.Drawing.Size(352, 13)
        Me.GetLabel47.TabIndex = 3
        Me.GetLabel47.Text = StringTable.ahu(2089411134)
        Me.GetLabel47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel05
        '
        Me.GetLabel05.AutoSize = True
        Me.GetLabel05.Location = New System.Drawing.Point(3, 221)
        Me.GetLabel05.Name = "GetLabel05"
        Me.GetLabel05.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel05.TabIndex = 26
        Me.GetLabel05.Text = "None"
        '
        'GetLabel48
        '
        Me.GetLabel48.AutoSize = True
        Me.GetLabel48.Image = ImageResources.adf()
        Me.GetLabel48.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel48.Location = New System.Drawing.Point(3, 234)
        Me.GetLabel48.Name = "GetLabel48"
        Me.GetLabel48.Size = New System.Drawing.Size(292, 13)
        Me.GetLabel48.TabIndex = 4
        Me.GetLabel48.Text = StringTable.ahu(2089411180)
        Me.GetLabel48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel112
        '
        Me.GetLabel112.AutoSize = True
        Me.GetLabel112.Location = New System.Drawing.Point(3, 247)
        Me.GetLabel112.Name = "GetLabel112"
        Me.GetLabel112.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel112.TabIndex = 29
        Me.GetLabel112.Text = "None"
        '
        'GetLabel06
        '
        Me.GetLabel06.AutoSize = True
        Me.GetLabel06.Location = New System.Drawing.Point(3, 260)
        Me.GetLabel06.Name = "GetLabel06"
        Me.GetLabel06.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel06.TabIndex = 27
        Me.GetLabel06.Text = "None"
        '
        'GetLinkLabel22
        '
        Me.GetLinkLabel22.AutoSize = True
        Me.GetLinkLabel22.Location = New System.Drawing.Point(3, 273)
        Me.GetLinkLabel22.Name = "GetLinkLabel22"
        Me.GetLinkLabel22.Size = New System.Drawing.Size(135, 13)
        Me.GetLinkLabel22.TabIndex = 7
        Me.GetLinkLabel22.TabStop = True
        Me.GetLinkLabel22.Text = StringTable.ahu(2089411319)
        '
        'GetLabel07
        '
        Me.GetLabel07.AutoSize = True
        Me.GetLabel07.Location = New System.Drawing.Point(3, 286)
        Me.GetLabel07.Name = "GetLabel07"
        Me.GetLabel07.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel07.TabIndex = 28
        Me.GetLabel07.Text = "None"
        '
        'GetLinkLabel1
        '
        Me.GetLinkLabel1.AutoSize = True
        Me.GetLinkLabel1.Location = New System.Drawing.Point(3, 299)
        Me.GetLinkLabel1.Name = "GetLinkLabel1"
        Me.GetLinkLabel1.Size = New System.Drawing.Size(136, 13)
        Me.GetLinkLabel1.TabIndex = 8
        Me.GetLinkLabel1.TabStop = True
        Me.GetLinkLabel1.Text = "Generate Code..."
        '
        'GetPanel3
        '
        Me.GetPanel3.BackColor = System.Drawing.Color.White
        Me.GetPanel3.Controls.Add(Me.GetFlowLayoutPanel3)
        Me.GetPanel3.Location = New System.Drawing.Point(1018, 22)
        Me.GetPanel3.Name = "GetPanel3"
        Me.GetPanel3.Size = New System.Drawing.Size(221, 157)
        Me.GetPanel3.TabIndex = 5
        '
        'GetFlowLayoutPanel3
        '
        Me.GetFlowLayoutPanel3.AutoSize = True
        Me.GetFlowLayoutPanel3.Controls.Add(Me.GetLabel13)
        Me.GetFlowLayoutPanel3.Controls.Add(Me.GetLabel49)
        Me.GetFlowLayoutPanel3.Controls.Add(Me.GetFlowLayoutPanel4)
        Me.GetFlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel3.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel3.Name = "GetFlowLayoutPanel3"
        Me.GetFlowLayoutPanel3.Size = New System.Drawing.Size(369, 300)
        Me.GetFlowLayoutPanel3.TabIndex = 14
        '
        'GetLabel13
        '
        Me.GetLabel13.AutoSize = True
        Me.GetLabel13.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel13.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel13.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel13.Name = "GetLabel13"
        Me.GetLabel13.Size = New System.Drawing.Size(46, 20)
        Me.GetLabel13.TabIndex = 0
        Me.GetLabel13.Text = "View"
        '
        'GetLabel49
        '
        Me.GetLabel49.AutoSize = True
        Me.GetLabel49.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel49.Name = "GetLabel49"
        Me.GetLabel49.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel49.TabIndex = 14
        Me.GetLabel49.Text = "-"
        '
        'GetFlowLayoutPanel4
        '
        Me.GetFlowLayoutPanel4.AutoSize = True
        Me.GetFlowLayoutPanel4.Controls.Add(Me.GetPictureBox3)
        Me.GetFlowLayoutPanel4.Controls.Add(Me.GetLabel20)
        Me.GetFlowLayoutPanel4.Controls.Add(Me.GetFlowLayoutPanel2)
        Me.GetFlowLayoutPanel4.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel4.Name = "GetFlowLayoutPanel4"
        Me.GetFlowLayoutPanel4.Size = New System.Drawing.Size(288, 71)
        Me.GetFlowLayoutPanel4.TabIndex = 13
        '
        'GetPictureBox3
        '
        Me.GetPictureBox3.Image = CType(resources.GetObject(StringTable.ahu(2089411349)), System.Drawing.Image)
        Me.GetPictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox3.Name = "GetPictureBox3"
        Me.GetPictureBox3.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox3.TabIndex = 1
        Me.GetPictureBox3.TabStop = False
        '
        'GetLabel20
        '
        Me.GetLabel20.AutoSize = True
        Me.GetLabel20.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel20.Name = "GetLabel20"
        Me.GetLabel20.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel20.TabIndex = 13
        Me.GetLabel20.Text = "-"
        '
        'GetFlowLayoutPanel2
        '
        Me.GetFlowLayoutPanel2.AutoSize = True
        Me.GetFlowLayoutPanel2.Controls.Add(Me.GetLinkLabel5)
        Me.GetFlowLayoutPanel2.Controls.Add(Me.GetLabel172)
        Me.GetFlowLayoutPanel2.Controls.Add(Me.GetLinkLabel4)
        Me.GetFlowLayoutPanel2.Controls.Add(Me.GetLabel50)
        Me.GetFlowLayoutPanel2.Controls.Add(Me.GetLinkLabel6)
        Me.GetFlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel2.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel2.Name = "GetFlowLayoutPanel2"
        Me.GetFlowLayoutPanel2.Size = New System.Drawing.Size(213, 65)
        Me.GetFlowLayoutPanel2.TabIndex = 12
        '
        'GetLinkLabel5
        '
        Me.GetLinkLabel5.AutoSize = True
        Me.GetLinkLabel5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel5.Location = New System.Drawing.Point(3, 0)
        Me.GetLinkLabel5.Name = "GetLinkLabel5"
        Me.GetLinkLabel5.Size = New System.Drawing.Size(56, 13)
        Me.GetLinkLabel5.TabIndex = 7
        Me.GetLinkLabel5.TabStop = True
        Me.GetLinkLabel5.Text = StringTable.ahu(2089411420)
        '
        'GetLabel172
        '
        Me.GetLabel172.AutoSize = True
        Me.GetLabel172.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel172.Name = "GetLabel172"
        Me.GetLabel172.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel172.TabIndex = 12
        Me.GetLabel172.Text = "None"
        '
        'GetLinkLabel4
        '
        Me.GetLinkLabel4.AutoSize = True
        Me.GetLinkLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel4.Location = New System.Drawing.Point(3, 26)
        Me.GetLinkLabel4.Name = "GetLinkLabel4"
        Me.GetLinkLabel4.Size = New System.Drawing.Size(207, 13)
        Me.GetLinkLabel4.TabIndex = 8
        Me.GetLinkLabel4.TabStop = True
        Me.GetLinkLabel4.Text = StringTable.ahu(2089411509)
        '
        'GetLabel50
        '
        Me.GetLabel50.AutoSize = True
        Me.GetLabel50.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel50.Name = "GetLabel50"
        Me.GetLabel50.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel50.TabIndex = 13
        Me.GetLabel50.Text = "None"
        '
        'GetLinkLabel6
        '
        Me.GetLinkLabel6.AutoSize = True
        Me.GetLinkLabel6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLinkLabel6.Location = New System.Drawing.Point(3, 52)
        Me.GetLinkLabel6.Name = "GetLinkLabel6"
        Me.GetLinkLabel6.Size = New System.Drawing.Size(138, 13)
        Me.GetLinkLabel6.TabIndex = 11
        Me.GetLinkLabel6.TabStop = True
        Me.GetLinkLabel6.Text = StringTable.ahu(2089411566)
        '
        'GetPanel5
        '
        Me.GetPanel5.BackColor = System.Drawing.Color.White
        Me.GetPanel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GetPanel5.Controls.Add(Me.GetFlowLayoutPanel08)
        Me.GetPanel5.Location = New System.Drawing.Point(736, 235)
        Me.GetPanel5.Name = "GetPanel5"
        Me.GetPanel5.Size = New System.Drawing.Size(98, 90)
        Me.GetPanel5.TabIndex = 6
        '
        'GetFlowLayoutPanel08
        '
        Me.GetFlowLayoutPanel08.AutoSize = True
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel14)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel22)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel09)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetPictureBox4)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel102)
        Me.GetFlowLayoutPanel08.Controls.Add(Me.GetLabel51)
        Me.GetFlowLayoutPanel08.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel08.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel08.Name = "GetFlowLayoutPanel08"
        Me.GetFlowLayoutPanel08.Size = New System.Drawing.Size(660, 381)
        Me.GetFlowLayoutPanel08.TabIndex = 3
        Me.GetFlowLayoutPanel08.WrapContents = False
        '
        'GetLabel14
        '
        Me.GetLabel14.AutoSize = True
        Me.GetLabel14.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel14.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel14.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel14.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel14.Name = "GetLabel14"
        Me.GetLabel14.Size = New System.Drawing.Size(454, 20)
        Me.GetLabel14.TabIndex = 0
        Me.GetLabel14.Text = "End Events"
        Me.GetLabel14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GetLabel22
        '
        Me.GetLabel22.AutoSize = True
        Me.GetLabel22.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel22.Name = "GetLabel22"
        Me.GetLabel22.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel22.TabIndex = 20
        Me.GetLabel22.Text = "None"
        '
        'GetLabel09
        '
        Me.GetLabel09.AutoSize = True
        Me.GetLabel09.Location = New System.Drawing.Point(3, 33)
        Me.GetLabel09.Name = "GetLabel09"
        Me.GetLabel09.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel09.TabIndex = 18
        Me.GetLabel09.Text = "None"
        '
        'GetPictureBox4
        '
        Me.GetPictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.GetPictureBox4.Image = CType(resources.GetObject(StringTable.ahu(2089413707)), System.Drawing.Image)
        Me.GetPictureBox4.Location = New System.Drawing.Point(3, 49)
        Me.GetPictureBox4.Name = "GetPictureBox4"
        Me.GetPictureBox4.Size = New System.Drawing.Size(449, 282)
        Me.GetPictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GetPictureBox4.TabIndex = 1
        Me.GetPictureBox4.TabStop = False
        '
        'GetLabel102
        '
        Me.GetLabel102.AutoSize = True
        Me.GetLabel102.Location = New System.Drawing.Point(3, 334)
        Me.GetLabel102.Name = "GetLabel102"
        Me.GetLabel102.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel102.TabIndex = 19
        Me.GetLabel102.Text = "None"
        '
        'GetLabel51
        '
        Me.GetLabel51.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel51.Font = New System.Drawing.Font("Maiandra GD", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel51.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel51.Location = New System.Drawing.Point(3, 347)
        Me.GetLabel51.Name = "GetLabel51"
        Me.GetLabel51.Size = New System.Drawing.Size(454, 17)
        Me.GetLabel51.TabIndex = 2
        Me.GetLabel51.Text = "Screen description here"
        Me.GetLabel51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GetPanel2
        '
        Me.GetPanel2.BackColor = System.Drawing.Color.White
        Me.GetPanel2.Controls.Add(Me.GetFlowLayoutPanel5)
        Me.GetPanel2.Location = New System.Drawing.Point(635, 16)
        Me.GetPanel2.Name = "GetPanel2"
        Me.GetPanel2.Size = New System.Drawing.Size(115, 145)
        Me.GetPanel2.TabIndex = 4
        '
        'GetFlowLayoutPanel5
        '
        Me.GetFlowLayoutPanel5.AutoSize = True
        Me.GetFlowLayoutPanel5.Controls.Add(Me.GetLabel92)
        Me.GetFlowLayoutPanel5.Controls.Add(Me.GetLabel262)
        Me.GetFlowLayoutPanel5.Controls.Add(Me.GetFlowLayoutPanel6)
        Me.GetFlowLayoutPanel5.Controls.Add(Me.GetLabel25)
        Me.GetFlowLayoutPanel5.Controls.Add(Me.GetLinkLabel32)
        Me.GetFlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel5.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel5.Name = "GetFlowLayoutPanel5"
        Me.GetFlowLayoutPanel5.Size = New System.Drawing.Size(543, 405)
        Me.GetFlowLayoutPanel5.TabIndex = 13
        Me.GetFlowLayoutPanel5.WrapContents = False
        '
        'GetLabel92
        '
        Me.GetLabel92.AutoSize = True
        Me.GetLabel92.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel92.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel92.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel92.Name = "GetLabel92"
        Me.GetLabel92.Size = New System.Drawing.Size(232, 20)
        Me.GetLabel92.TabIndex = 0
        Me.GetLabel92.Text = "Layer"
        '
        'GetLabel262
        '
        Me.GetLabel262.AutoSize = True
        Me.GetLabel262.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel262.Name = "GetLabel262"
        Me.GetLabel262.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel262.TabIndex = 17
        Me.GetLabel262.Text = "-"
        '
        'GetFlowLayoutPanel6
        '
        Me.GetFlowLayoutPanel6.AutoSize = True
        Me.GetFlowLayoutPanel6.Controls.Add(Me.GetPictureBox2)
        Me.GetFlowLayoutPanel6.Controls.Add(Me.GetLabel53)
        Me.GetFlowLayoutPanel6.Controls.Add(Me.GetFlowLayoutPanel7)
        Me.GetFlowLayoutPanel6.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel6.Name = "GetFlowLayoutPanel6"
        Me.GetFlowLayoutPanel6.Size = New System.Drawing.Size(424, 123)
        Me.GetFlowLayoutPanel6.TabIndex = 1
        Me.GetFlowLayoutPanel6.WrapContents = False
        '
        'GetPictureBox2
        '
        Me.GetPictureBox2.Image = CType(resources.GetObject(StringTable.ahu(2089413911)), System.Drawing.Image)
        Me.GetPictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox2.Name = "GetPictureBox2"
        Me.GetPictureBox2.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox2.TabIndex = 1
        Me.GetPictureBox2.TabStop = False
        '
        'GetLabel53
        '
        Me.GetLabel53.AutoSize = True
        Me.GetLabel53.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel53.Name = "GetLabel53"
        Me.GetLabel53.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel53.TabIndex = 14
        Me.GetLabel53.Text = "-"
        '
        'GetFlowLayoutPanel7
        '
        Me.GetFlowLayoutPanel7.AutoSize = True
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel82)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel21)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel7)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel222)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel113)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel23)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel103)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel24)
        Me.GetFlowLayoutPanel7.Controls.Add(Me.GetLabel12)
        Me.GetFlowLayoutPanel7.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel7.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel7.Name = "GetFlowLayoutPanel7"
        Me.GetFlowLayoutPanel7.Size = New System.Drawing.Size(349, 117)
        Me.GetFlowLayoutPanel7.TabIndex = 2
        Me.GetFlowLayoutPanel7.WrapContents = False
        '
        'GetLabel82
        '
        Me.GetLabel82.AutoSize = True
        Me.GetLabel82.Image = ImageResources.adf()
        Me.GetLabel82.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel82.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel82.Name = "GetLabel82"
        Me.GetLabel82.Size = New System.Drawing.Size(174, 13)
        Me.GetLabel82.TabIndex = 3
        Me.GetLabel82.Text = "Repeat Pattern of View"
        Me.GetLabel82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel21
        '
        Me.GetLabel21.AutoSize = True
        Me.GetLabel21.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel21.Name = "GetLabel21"
        Me.GetLabel21.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel21.TabIndex = 13
        Me.GetLabel21.Text = "None"
        '
        'GetLabel7
        '
        Me.GetLabel7.AutoSize = True
        Me.GetLabel7.Image = ImageResources.adf()
        Me.GetLabel7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel7.Location = New System.Drawing.Point(3, 26)
        Me.GetLabel7.Name = "GetLabel7"
        Me.GetLabel7.Size = New System.Drawing.Size(327, 13)
        Me.GetLabel7.TabIndex = 4
        Me.GetLabel7.Text = StringTable.ahu(2089414028)
        Me.GetLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel222
        '
        Me.GetLabel222.AutoSize = True
        Me.GetLabel222.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel222.Name = "GetLabel222"
        Me.GetLabel222.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel222.TabIndex = 14
        Me.GetLabel222.Text = "None"
        '
        'GetLabel113
        '
        Me.GetLabel113.AutoSize = True
        Me.GetLabel113.Image = ImageResources.adf()
        Me.GetLabel113.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel113.Location = New System.Drawing.Point(3, 52)
        Me.GetLabel113.Name = "GetLabel113"
        Me.GetLabel113.Size = New System.Drawing.Size(272, 13)
        Me.GetLabel113.TabIndex = 12
        Me.GetLabel113.Text = StringTable.ahu(2089414207)
        Me.GetLabel113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel23
        '
        Me.GetLabel23.AutoSize = True
        Me.GetLabel23.Location = New System.Drawing.Point(3, 65)
        Me.GetLabel23.Name = "GetLabel23"
        Me.GetLabel23.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel23.TabIndex = 15
        Me.GetLabel23.Text = "None"
        '
        'GetLabel103
        '
        Me.GetLabel103.AutoSize = True
        Me.GetLabel103.Image = ImageResources.adf()
        Me.GetLabel103.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel103.Location = New System.Drawing.Point(3, 78)
        Me.GetLabel103.Name = "GetLabel103"
        Me.GetLabel103.Size = New System.Drawing.Size(343, 13)
        Me.GetLabel103.TabIndex = 9
        Me.GetLabel103.Text = StringTable.ahu(2089414146)
        Me.GetLabel103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel24
        '
        Me.GetLabel24.AutoSize = True
        Me.GetLabel24.Location = New System.Drawing.Point(3, 91)
        Me.GetLabel24.Name = "GetLabel24"
        Me.GetLabel24.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel24.TabIndex = 16
        Me.GetLabel24.Text = "None"
        '
        'GetLabel12
        '
        Me.GetLabel12.AutoSize = True
        Me.GetLabel12.Image = ImageResources.adf()
        Me.GetLabel12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel12.Location = New System.Drawing.Point(3, 104)
        Me.GetLabel12.Name = "GetLabel12"
        Me.GetLabel12.Size = New System.Drawing.Size(203, 13)
        Me.GetLabel12.TabIndex = 11
        Me.GetLabel12.Text = "Screen response information"
        Me.GetLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel25
        '
        Me.GetLabel25.AutoSize = True
        Me.GetLabel25.Location = New System.Drawing.Point(3, 162)
        Me.GetLabel25.Name = "GetLabel25"
        Me.GetLabel25.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel25.TabIndex = 16
        Me.GetLabel25.Text = "None"
        '
        'GetLinkLabel32
        '
        Me.GetLinkLabel32.AutoSize = True
        Me.GetLinkLabel32.Location = New System.Drawing.Point(3, 175)
        Me.GetLinkLabel32.Name = "GetLinkLabel32"
        Me.GetLinkLabel32.Size = New System.Drawing.Size(139, 13)
        Me.GetLinkLabel32.TabIndex = 8
        Me.GetLinkLabel32.TabStop = True
        Me.GetLinkLabel32.Text = "Layer"
        '
        'GetPanel22
        '
        Me.GetPanel22.BackColor = System.Drawing.Color.White
        Me.GetPanel22.Controls.Add(Me.GetFlowLayoutPanel12)
        Me.GetPanel22.Location = New System.Drawing.Point(19, 32)
        Me.GetPanel22.Name = "GetPanel22"
        Me.GetPanel22.Size = New System.Drawing.Size(440, 88)
        Me.GetPanel22.TabIndex = 2
        '
        'GetFlowLayoutPanel12
        '
        Me.GetFlowLayoutPanel12.AutoSize = True
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel26)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel132)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetPictureBox1)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel142)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel11)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel15)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel143)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel16)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel133)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel17)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel122)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel18)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel162)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel19)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel202)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLinkLabel52)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLabel212)
        Me.GetFlowLayoutPanel12.Controls.Add(Me.GetLinkLabel42)
        Me.GetFlowLayoutPanel12.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel12.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel12.Name = "GetFlowLayoutPanel12"
        Me.GetFlowLayoutPanel12.Size = New System.Drawing.Size(593, 393)
        Me.GetFlowLayoutPanel12.TabIndex = 17
        Me.GetFlowLayoutPanel12.WrapContents = False
        '
        'GetLabel26
        '
        Me.GetLabel26.AutoSize = True
        Me.GetLabel26.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel26.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel26.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel26.Name = "GetLabel26"
        Me.GetLabel26.Size = New System.Drawing.Size(257, 20)
        Me.GetLabel26.TabIndex = 0
        Me.GetLabel26.Text = "Screen"
        '
        'GetLabel132
        '
        Me.GetLabel132.AutoSize = True
        Me.GetLabel132.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel132.Name = "GetLabel132"
        Me.GetLabel132.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel132.TabIndex = 19
        Me.GetLabel132.Text = "None"
        '
        'GetPictureBox1
        '
        Me.GetPictureBox1.Image = CType(resources.GetObject(StringTable.ahu(2089414441)), System.Drawing.Image)
        Me.GetPictureBox1.Location = New System.Drawing.Point(3, 36)
        Me.GetPictureBox1.Name = "GetPictureBox1"
        Me.GetPictureBox1.Size = New System.Drawing.Size(294, 90)
        Me.GetPictureBox1.TabIndex = 10
        Me.GetPictureBox1.TabStop = False
        '
        'GetLabel142
        '
        Me.GetLabel142.AutoSize = True
        Me.GetLabel142.Location = New System.Drawing.Point(3, 129)
        Me.GetLabel142.Name = "GetLabel142"
        Me.GetLabel142.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel142.TabIndex = 20
        Me.GetLabel142.Text = "None"
        '
        'GetLabel11
        '
        Me.GetLabel11.AutoSize = True
        Me.GetLabel11.Image = ImageResources.adf()
        Me.GetLabel11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel11.Location = New System.Drawing.Point(3, 142)
        Me.GetLabel11.Name = "GetLabel11"
        Me.GetLabel11.Size = New System.Drawing.Size(269, 13)
        Me.GetLabel11.TabIndex = 6
        Me.GetLabel11.Text = StringTable.ahu(2089414513)
        Me.GetLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel15
        '
        Me.GetLabel15.AutoSize = True
        Me.GetLabel15.Location = New System.Drawing.Point(3, 155)
        Me.GetLabel15.Name = "GetLabel15"
        Me.GetLabel15.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel15.TabIndex = 21
        Me.GetLabel15.Text = "None"
        '
        'GetLabel143
        '
        Me.GetLabel143.AutoSize = True
        Me.GetLabel143.Image = ImageResources.adf()
        Me.GetLabel143.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel143.Location = New System.Drawing.Point(3, 168)
        Me.GetLabel143.Name = "GetLabel143"
        Me.GetLabel143.Size = New System.Drawing.Size(349, 13)
        Me.GetLabel143.TabIndex = 3
        Me.GetLabel143.Text = StringTable.ahu(2089414562)
        Me.GetLabel143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel16
        '
        Me.GetLabel16.AutoSize = True
        Me.GetLabel16.Location = New System.Drawing.Point(3, 181)
        Me.GetLabel16.Name = "GetLabel16"
        Me.GetLabel16.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel16.TabIndex = 22
        Me.GetLabel16.Text = "None"
        '
        'GetLabel133
        '
        Me.GetLabel133.AutoSize = True
        Me.GetLabel133.Image = ImageResources.adf()
        Me.GetLabel133.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel133.Location = New System.Drawing.Point(3, 194)
        Me.GetLabel133.Name = "GetLabel133"
        Me.GetLabel133.Size = New System.Drawing.Size(407, 13)
        Me.GetLabel133.TabIndex = 4
        Me.GetLabel133.Text = StringTable.ahu(2089414595)
        Me.GetLabel133.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel17
        '
        Me.GetLabel17.AutoSize = True
        Me.GetLabel17.Location = New System.Drawing.Point(3, 207)
        Me.GetLabel17.Name = "GetLabel17"
        Me.GetLabel17.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel17.TabIndex = 23
        Me.GetLabel17.Text = "None"
        '
        'GetLabel122
        '
        Me.GetLabel122.AutoSize = True
        Me.GetLabel122.Image = ImageResources.adf()
        Me.GetLabel122.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel122.Location = New System.Drawing.Point(3, 220)
        Me.GetLabel122.Name = "GetLabel122"
        Me.GetLabel122.Size = New System.Drawing.Size(355, 13)
        Me.GetLabel122.TabIndex = 5
        Me.GetLabel122.Text = StringTable.ahu(2089412696)
        Me.GetLabel122.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel18
        '
        Me.GetLabel18.AutoSize = True
        Me.GetLabel18.Location = New System.Drawing.Point(3, 233)
        Me.GetLabel18.Name = "GetLabel18"
        Me.GetLabel18.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel18.TabIndex = 24
        Me.GetLabel18.Text = "None"
        '
        'GetLabel162
        '
        Me.GetLabel162.AutoSize = True
        Me.GetLabel162.Image = ImageResources.adf()
        Me.GetLabel162.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel162.Location = New System.Drawing.Point(3, 246)
        Me.GetLabel162.Name = "GetLabel162"
        Me.GetLabel162.Size = New System.Drawing.Size(444, 13)
        Me.GetLabel162.TabIndex = 16
        Me.GetLabel162.Text = StringTable.ahu(2089412836)
        Me.GetLabel162.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel19
        '
        Me.GetLabel19.AutoSize = True
        Me.GetLabel19.Location = New System.Drawing.Point(3, 259)
        Me.GetLabel19.Name = "GetLabel19"
        Me.GetLabel19.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel19.TabIndex = 25
        Me.GetLabel19.Text = "None"
        '
        'GetLabel202
        '
        Me.GetLabel202.AutoSize = True
        Me.GetLabel202.Location = New System.Drawing.Point(3, 272)
        Me.GetLabel202.Name = "GetLabel202"
        Me.GetLabel202.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel202.TabIndex = 26
        Me.GetLabel202.Text = "None"
        '
        'GetLinkLabel52
        '
        Me.GetLinkLabel52.AutoSize = True
        Me.GetLinkLabel52.Location = New System.Drawing.Point(3, 285)
        Me.GetLinkLabel52.Name = "GetLinkLabel52"
        Me.GetLinkLabel52.Size = New System.Drawing.Size(180, 13)
        Me.GetLinkLabel52.TabIndex = 7
        Me.GetLinkLabel52.TabStop = True
        Me.GetLinkLabel52.Text = StringTable.ahu(2089412935)
        '
        'GetLabel212
        '
        Me.GetLabel212.AutoSize = True
        Me.GetLabel212.Location = New System.Drawing.Point(3, 298)
        Me.GetLabel212.Name = "GetLabel212"
        Me.GetLabel212.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel212.TabIndex = 27
        Me.GetLabel212.Text = "None"
        '
        'GetLinkLabel42
        '
        Me.GetLinkLabel42.AutoSize = True
        Me.GetLinkLabel42.Location = New System.Drawing.Point(3, 311)
        Me.GetLinkLabel42.Name = "GetLinkLabel42"
        Me.GetLinkLabel42.Size = New System.Drawing.Size(136, 13)
        Me.GetLinkLabel42.TabIndex = 8
        Me.GetLinkLabel42.TabStop = True
        Me.GetLinkLabel42.Text = "Generate Code..."
        '
        'GetPanel12
        '
        Me.GetPanel12.BackColor = System.Drawing.Color.White
        Me.GetPanel12.Controls.Add(Me.GetFlowLayoutPanel8)
        Me.GetPanel12.Location = New System.Drawing.Point(39, 159)
        Me.GetPanel12.Name = "GetPanel12"
        Me.GetPanel12.Size = New System.Drawing.Size(202, 58)
        Me.GetPanel12.TabIndex = 1
        '
        'GetFlowLayoutPanel8
        '
        Me.GetFlowLayoutPanel8.AutoSize = True
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLabel54)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLabel28)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetFlowLayoutPanel9)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLabel32)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLinkLabel3)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLabel33)
        Me.GetFlowLayoutPanel8.Controls.Add(Me.GetLinkLabel2)
        Me.GetFlowLayoutPanel8.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel8.Location = New System.Drawing.Point(13, 13)
        Me.GetFlowLayoutPanel8.Name = "GetFlowLayoutPanel8"
        Me.GetFlowLayoutPanel8.Size = New System.Drawing.Size(832, 380)
        Me.GetFlowLayoutPanel8.TabIndex = 10
        Me.GetFlowLayoutPanel8.WrapContents = False
        '
        'GetLabel54
        '
        Me.GetLabel54.AutoSize = True
        Me.GetLabel54.Font = New System.Drawing.Font("Maiandra GD", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel54.ForeColor = System.Drawing.Color.Navy
        Me.GetLabel54.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel54.Name = "GetLabel54"
        Me.GetLabel54.Size = New System.Drawing.Size(263, 20)
        Me.GetLabel54.TabIndex = 0
        Me.GetLabel54.Text = StringTable.ahu(2089413066)
        '
        'GetLabel28
        '
        Me.GetLabel28.AutoSize = True
        Me.GetLabel28.Location = New System.Drawing.Point(3, 20)
        Me.GetLabel28.Name = "GetLabel28"
        Me.GetLabel28.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel28.TabIndex = 18
        Me.GetLabel28.Text = "-"
        '
        'GetFlowLayoutPanel9
        '
        Me.GetFlowLayoutPanel9.AutoSize = True
        Me.GetFlowLayoutPanel9.Controls.Add(Me.GetPictureBox)
        Me.GetFlowLayoutPanel9.Controls.Add(Me.GetLabel29)
        Me.GetFlowLayoutPanel9.Controls.Add(Me.GetFlowLayoutPanel10)
        Me.GetFlowLayoutPanel9.Location = New System.Drawing.Point(3, 36)
        Me.GetFlowLayoutPanel9.Name = "GetFlowLayoutPanel9"
        Me.GetFlowLayoutPanel9.Size = New System.Drawing.Size(318, 71)
        Me.GetFlowLayoutPanel9.TabIndex = 19
        Me.GetFlowLayoutPanel9.WrapContents = False
        '
        'GetPictureBox
        '
        Me.GetPictureBox.Image = CType(resources.GetObject(StringTable.ahu(2089357344)), System.Drawing.Image)
        Me.GetPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.GetPictureBox.Name = "GetPictureBox"
        Me.GetPictureBox.Size = New System.Drawing.Size(47, 55)
        Me.GetPictureBox.TabIndex = 1
        Me.GetPictureBox.TabStop = False
        '
        'GetLabel29
        '
        Me.GetLabel29.AutoSize = True
        Me.GetLabel29.Location = New System.Drawing.Point(56, 0)
        Me.GetLabel29.Name = "GetLabel29"
        Me.GetLabel29.Size = New System.Drawing.Size(10, 13)
        Me.GetLabel29.TabIndex = 15
        Me.GetLabel29.Text = "-"
        '
        'GetFlowLayoutPanel10
        '
        Me.GetFlowLayoutPanel10.AutoSize = True
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel8)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel30)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel9)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel55)
        Me.GetFlowLayoutPanel10.Controls.Add(Me.GetLabel10)
        Me.GetFlowLayoutPanel10.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.GetFlowLayoutPanel10.Location = New System.Drawing.Point(72, 3)
        Me.GetFlowLayoutPanel10.Name = "GetFlowLayoutPanel10"
        Me.GetFlowLayoutPanel10.Size = New System.Drawing.Size(243, 65)
        Me.GetFlowLayoutPanel10.TabIndex = 16
        Me.GetFlowLayoutPanel10.WrapContents = False
        '
        'GetLabel8
        '
        Me.GetLabel8.AutoSize = True
        Me.GetLabel8.Image = ImageResources.adf()
        Me.GetLabel8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel8.Location = New System.Drawing.Point(3, 0)
        Me.GetLabel8.Name = "GetLabel8"
        Me.GetLabel8.Size = New System.Drawing.Size(237, 13)
        Me.GetLabel8.TabIndex = 3
        Me.GetLabel8.Text = StringTable.ahu(2089413234)
        Me.GetLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel30
        '
        Me.GetLabel30.AutoSize = True
        Me.GetLabel30.Location = New System.Drawing.Point(3, 13)
        Me.GetLabel30.Name = "GetLabel30"
        Me.GetLabel30.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel30.TabIndex = 15
        Me.GetLabel30.Text = "None"
        '
        'GetLabel9
        '
        Me.GetLabel9.AutoSize = True
        Me.GetLabel9.Image = ImageResources.adf()
        Me.GetLabel9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel9.Location = New System.Drawing.Point(3, 26)
        Me.GetLabel9.Name = "GetLabel9"
        Me.GetLabel9.Size = New System.Drawing.Size(216, 13)
        Me.GetLabel9.TabIndex = 4
        Me.GetLabel9.Text = StringTable.ahu(2089413288)
        Me.GetLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel55
        '
        Me.GetLabel55.AutoSize = True
        Me.GetLabel55.Location = New System.Drawing.Point(3, 39)
        Me.GetLabel55.Name = "GetLabel55"
        Me.GetLabel55.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel55.TabIndex = 16
        Me.GetLabel55.Text = "None"
        '
        'GetLabel10
        '
        Me.GetLabel10.AutoSize = True
        Me.GetLabel10.Image = ImageResources.adf()
        Me.GetLabel10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel10.Location = New System.Drawing.Point(3, 52)
        Me.GetLabel10.Name = "GetLabel10"
        Me.GetLabel10.Size = New System.Drawing.Size(113, 13)
        Me.GetLabel10.TabIndex = 6
        Me.GetLabel10.Text = StringTable.ahu(2089413349)
        Me.GetLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel32
        '
        Me.GetLabel32.AutoSize = True
        Me.GetLabel32.Location = New System.Drawing.Point(3, 110)
        Me.GetLabel32.Name = "GetLabel32"
        Me.GetLabel32.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel32.TabIndex = 20
        Me.GetLabel32.Text = "None"
        '
        'GetLinkLabel3
        '
        Me.GetLinkLabel3.AutoSize = True
        Me.GetLinkLabel3.Location = New System.Drawing.Point(3, 123)
        Me.GetLinkLabel3.Name = "GetLinkLabel3"
        Me.GetLinkLabel3.Size = New System.Drawing.Size(149, 13)
        Me.GetLinkLabel3.TabIndex = 7
        Me.GetLinkLabel3.TabStop = True
        Me.GetLinkLabel3.Text = StringTable.ahu(2089413417)
        '
        'GetLabel33
        '
        Me.GetLabel33.AutoSize = True
        Me.GetLabel33.Location = New System.Drawing.Point(3, 136)
        Me.GetLabel33.Name = "GetLabel33"
        Me.GetLabel33.Size = New System.Drawing.Size(34, 13)
        Me.GetLabel33.TabIndex = 21
        Me.GetLabel33.Text = "None"
        '
        'GetLinkLabel2
        '
        Me.GetLinkLabel2.AutoSize = True
        Me.GetLinkLabel2.Location = New System.Drawing.Point(3, 149)
        Me.GetLinkLabel2.Name = "GetLinkLabel2"
        Me.GetLinkLabel2.Size = New System.Drawing.Size(256, 13)
        Me.GetLinkLabel2.TabIndex = 8
        Me.GetLinkLabel2.TabStop = True
        Me.GetLinkLabel2.Text = StringTable.ahu(2089413482)
        '
        'GetBlendPanel2
        '
        Me.GetBlendPanel2.BackColor = System.Drawing.Color.GhostWhite
        Me.GetBlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.Color.GhostWhite, System.Drawing.Color.GhostWhite)
        Me.GetBlendPanel2.Controls.Add(Me.GetPanel4)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel1)
        Me.GetBlendPanel2.Controls.Add(Me.GetLinkLabel12)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel2)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel3)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel4)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel5)
        Me.GetBlendPanel2.Controls.Add(Me.GetLabel6)
        Me.GetBlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GetBlendPanel2.Location = New System.Drawing.Point(0, 24)
        Me.GetBlendPanel2.Name = "GetBlendPanel2"
        Me.GetBlendPanel2.Size = New System.Drawing.Size(1403, 52)
        Me.GetBlendPanel2.TabIndex = 5
        '
        'GetPanel4
        '
        Me.GetPanel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GetPanel4.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.GetPanel4.Location = New System.Drawing.Point(0, 51)
        Me.GetPanel4.Name = "GetPanel4"
        Me.GetPanel4.Size = New System.Drawing.Size(1403, 1)
        Me.GetPanel4.TabIndex = 10
        '
        'GetLabel1
        '
        Me.GetLabel1.AutoSize = True
        Me.GetLabel1.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel1.Font = New System.Drawing.Font("Maiandra GD", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel1.Location = New System.Drawing.Point(5, 23)
        Me.GetLabel1.Name = "GetLabel1"
        Me.GetLabel1.Size = New System.Drawing.Size(220, 13)
        Me.GetLabel1.TabIndex = 9
        Me.GetLabel1.Text = "Page Addition wizard"
        Me.GetLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLinkLabel12
        '
        Me.GetLinkLabel12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLinkLabel12.AutoSize = True
        Me.GetLinkLabel12.BackColor = System.Drawing.Color.Transparent
        Me.GetLinkLabel12.Location = New System.Drawing.Point(1329, 6)
        Me.GetLinkLabel12.Name = "GetLinkLabel12"
        Me.GetLinkLabel12.Size = New System.Drawing.Size(71, 13)
        Me.GetLinkLabel12.TabIndex = 8
        Me.GetLinkLabel12.TabStop = True
        Me.GetLinkLabel12.Text = "insert Pasat"
        '
        'GetLabel2
        '
        Me.GetLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLabel2.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel2.Font = New System.Drawing.Font("Maiandra GD", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel2.Location = New System.Drawing.Point(466, 24)
        Me.GetLabel2.Name = "GetLabel2"
        Me.GetLabel2.Size = New System.Drawing.Size(926, 13)
        Me.GetLabel2.TabIndex = 7
        Me.GetLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel3
        '
        Me.GetLabel3.AutoSize = True
        Me.GetLabel3.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel3.Location = New System.Drawing.Point(362, 23)
        Me.GetLabel3.Name = "GetLabel3"
        Me.GetLabel3.Size = New System.Drawing.Size(78, 13)
        Me.GetLabel3.TabIndex = 6
        Me.GetLabel3.Text = "Instruction Edit"
        Me.GetLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetLabel4
        '
        Me.GetLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetLabel4.AutoSize = True
        Me.GetLabel4.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel4.Font = New System.Drawing.Font("Maiandra GD", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel4.Location = New System.Drawing.Point(467, 6)
        Me.GetLabel4.Name = "GetLabel4"
        Me.GetLabel4.Size = New System.Drawing.Size(79, 13)
        Me.GetLabel4.TabIndex = 4
        Me.GetLabel4.Text = "Screen Addition"
        '
        'GetLabel5
        '
        Me.GetLabel5.AutoSize = True
        Me.GetLabel5.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel5.Image = CType(resources.GetObject("Label49.Image"), System.Drawing.Image)
        Me.GetLabel5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel5.Location = New System.Drawing.Point(362, 6)
        Me.GetLabel5.Name = "GetLabel5"
        Me.GetLabel5.Size = New System.Drawing.Size(97, 13)
        Me.GetLabel5.TabIndex = 3
        Me.GetLabel5.Text = "Screen Creation"
        Me.GetLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GetLabel6
        '
        Me.GetLabel6.AutoSize = True
        Me.GetLabel6.BackColor = System.Drawing.Color.Transparent
        Me.GetLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel6.ForeColor = System.Drawing.Color.SteelBlue
        Me.GetLabel6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetLabel6.Location = New System.Drawing.Point(3, 3)
        Me.GetLabel6.Name = "GetLabel6"
        Me.GetLabel6.Size = New System.Drawing.Size(128, 18)
        Me.GetLabel6.TabIndex = 0
        Me.GetLabel6.Text = "Field Function"
        Me.GetLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetHelpProvider1
        '
        Me.GetHelpProvider1.HelpNamespace = "code.chm"
        '
        'GetStatusTimer
        '
        Me.GetStatusTimer.Enabled = True
        Me.GetStatusTimer.Interval = 300000
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1403, 818)
        Me.Controls.Add(Me.GetBlendPanel2)
        Me.Controls.Add(Me.GetSplitPanel)
        Me.Controls.Add(Me.GetStatusBar)
        Me.Controls.Add(Me.GetMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "frmMain"
        Me.GetStatusBar.ResumeLayout(False)
        Me.GetStatusBar.PerformLayout()
        Me.GetMainMenu.ResumeLayout(False)
        Me.GetMainMenu.PerformLayout()
        Me.GetSplitPanel.Panel1.ResumeLayout(False)
        Me.GetSplitPanel.Panel2.ResumeLayout(False)
        Me.GetSplitPanel.ResumeLayout(False)
        Me.GetBlendPanel1.ResumeLayout(False)
        Me.GetFlowLayoutPanel1.ResumeLayout(False)
        Me.GetPanel32.ResumeLayout(False)
        Me.GetPanel32.PerformLayout()
        Me.GetFlowLayoutPanel33.ResumeLayout(False)
        Me.GetFlowLayoutPanel33.PerformLayout()
        CType(Me.GetPictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel1.ResumeLayout(False)
        Me.GetPanel1.PerformLayout()
        Me.GetFlowLayoutPanel11.ResumeLayout(False)
        Me.GetFlowLayoutPanel11.PerformLayout()
        CType(Me.GetPictureBox02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel3.ResumeLayout(False)
        Me.GetPanel3.PerformLayout()
        Me.GetFlowLayoutPanel3.ResumeLayout(False)
        Me.GetFlowLayoutPanel3.PerformLayout()
        Me.GetFlowLayoutPanel4.ResumeLayout(False)
        Me.GetFlowLayoutPanel4.PerformLayout()
        CType(Me.GetPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel2.ResumeLayout(False)
        Me.GetFlowLayoutPanel2.PerformLayout()
        Me.GetPanel5.ResumeLayout(False)
        Me.GetPanel5.PerformLayout()
        Me.GetFlowLayoutPanel08.ResumeLayout(False)
        Me.GetFlowLayoutPanel08.PerformLayout()
        CType(Me.GetPictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel2.ResumeLayout(False)
        Me.GetPanel2.PerformLayout()
        Me.GetFlowLayoutPanel5.ResumeLayout(False)
        Me.GetFlowLayoutPanel5.PerformLayout()
        Me.GetFlowLayoutPanel6.ResumeLayout(False)
        Me.GetFlowLayoutPanel6.PerformLayout()
        CType(Me.GetPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel7.ResumeLayout(False)
        Me.GetFlowLayoutPanel7.PerformLayout()
        Me.GetPanel22.ResumeLayout(False)
        Me.GetPanel22.PerformLayout()
        Me.GetFlowLayoutPanel12.ResumeLayout(False)
        Me.GetFlowLayoutPanel12.PerformLayout()
        CType(Me.GetPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetPanel12.ResumeLayout(False)
        Me.GetPanel12.PerformLayout()
        Me.GetFlowLayoutPanel8.ResumeLayout(False)
        Me.GetFlowLayoutPanel8.PerformLayout()
        Me.GetFlowLayoutPanel9.ResumeLayout(False)
        Me.GetFlowLayoutPanel9.PerformLayout()
        CType(Me.GetPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFlowLayoutPanel10.ResumeLayout(False)
        Me.GetFlowLayoutPanel10.PerformLayout()
        Me.GetBlendPanel2.ResumeLayout(False)
        Me.GetBlendPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GetStatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents GetStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GetMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents GetMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem52 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem53 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem54 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem56 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetThirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSixthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSeventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetEighthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetNinthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetEleventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTwelfthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetThirteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFourteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFifteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSixteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeventeenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFourthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetEighteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetNineteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTwentiethMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFifthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetTwentyFirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSplitPanel As System.Windows.Forms.SplitContainer
    Friend WithEvents GetBlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents GetFlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetHighlightPanel5 As HighlightPanel.HighlightPanel
    Friend WithEvents GetImageList As System.Windows.Forms.ImageList
    Friend WithEvents GetHighlightPanel4 As HighlightPanel.HighlightPanel
    Friend WithEvents GetHighlightPanel31 As HighlightPanel.HighlightPanel
    Friend WithEvents GetHighlightPanel3 As HighlightPanel.HighlightPanel
    Friend WithEvents GetHighlightPanel2 As HighlightPanel.HighlightPanel
    Friend WithEvents GetHighlightPanel6 As HighlightPanel.HighlightPanel
    Friend WithEvents GetPanel32 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel33 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel342 As System.Windows.Forms.Label
    Friend WithEvents GetLabel35 As System.Windows.Forms.Label
    Friend WithEvents GetPictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel36 As System.Windows.Forms.Label
    Friend WithEvents GetLabel37 As System.Windows.Forms.Label
    Friend WithEvents GetLabel38 As System.Windows.Forms.Label
    Friend WithEvents GetLabel39 As System.Windows.Forms.Label
    Friend WithEvents GetLabel40 As System.Windows.Forms.Label
    Friend WithEvents GetLabel41 As System.Windows.Forms.Label
    Friend WithEvents GetLabel42 As System.Windows.Forms.Label
    Friend WithEvents GetLabel43 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel44 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel45 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel46 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetPanel1 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel44 As System.Windows.Forms.Label
    Friend WithEvents GetLabel34 As System.Windows.Forms.Label
    Friend WithEvents GetPictureBox02 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel03 As System.Windows.Forms.Label
    Friend WithEvents GetLabel46 As System.Windows.Forms.Label
    Friend WithEvents GetLabel04 As System.Windows.Forms.Label
    Friend WithEvents GetLabel47 As System.Windows.Forms.Label
    Friend WithEvents GetLabel05 As System.Windows.Forms.Label
    Friend WithEvents GetLabel48 As System.Windows.Forms.Label
    Friend WithEvents GetLabel112 As System.Windows.Forms.Label
    Friend WithEvents GetLabel06 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel22 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel07 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetPanel3 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel13 As System.Windows.Forms.Label
    Friend WithEvents GetLabel49 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetPictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel20 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel172 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel50 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetPanel5 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel08 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel14 As System.Windows.Forms.Label
    Friend WithEvents GetLabel22 As System.Windows.Forms.Label
    Friend WithEvents GetLabel09 As System.Windows.Forms.Label
    Friend WithEvents GetPictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel102 As System.Windows.Forms.Label
    Friend WithEvents GetLabel51 As System.Windows.Forms.Label
    Friend WithEvents GetPanel2 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel92 As System.Windows.Forms.Label
    Friend WithEvents GetLabel262 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel53 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel82 As System.Windows.Forms.Label
    Friend WithEvents GetLabel21 As System.Windows.Forms.Label
    Friend WithEvents GetLabel7 As System.Windows.Forms.Label
    Friend WithEvents GetLabel222 As System.Windows.Forms.Label
    Friend WithEvents GetLabel113 As System.Windows.Forms.Label
    Friend WithEvents GetLabel23 As System.Windows.Forms.Label
    Friend WithEvents GetLabel103 As System.Windows.Forms.Label
    Friend WithEvents GetLabel24 As System.Windows.Forms.Label
    Friend WithEvents GetLabel12 As System.Windows.Forms.Label
    Friend WithEvents GetLabel25 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel32 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetPanel22 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel12 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel26 As System.Windows.Forms.Label
    Friend WithEvents GetLabel132 As System.Windows.Forms.Label
    Friend WithEvents GetPictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel142 As System.Windows.Forms.Label
    Friend WithEvents GetLabel11 As System.Windows.Forms.Label
    Friend WithEvents GetLabel15 As System.Windows.Forms.Label
    Friend WithEvents GetLabel143 As System.Windows.Forms.Label
    Friend WithEvents GetLabel16 As System.Windows.Forms.Label
    Friend WithEvents GetLabel133 As System.Windows.Forms.Label
    Friend WithEvents GetLabel17 As System.Windows.Forms.Label
    Friend WithEvents GetLabel122 As System.Windows.Forms.Label
    Friend WithEvents GetLabel18 As System.Windows.Forms.Label
    Friend WithEvents GetLabel162 As System.Windows.Forms.Label
    Friend WithEvents GetLabel19 As System.Windows.Forms.Label
    Friend WithEvents GetLabel202 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel52 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel212 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel42 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetPanel12 As System.Windows.Forms.Panel
    Friend WithEvents GetFlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel54 As System.Windows.Forms.Label
    Friend WithEvents GetLabel28 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel9 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetLabel29 As System.Windows.Forms.Label
    Friend WithEvents GetFlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GetLabel8 As System.Windows.Forms.Label
    Friend WithEvents GetLabel30 As System.Windows.Forms.Label
    Friend WithEvents GetLabel9 As System.Windows.Forms.Label
    Friend WithEvents GetLabel55 As System.Windows.Forms.Label
    Friend WithEvents GetLabel10 As System.Windows.Forms.Label
    Friend WithEvents GetLabel32 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel33 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetBlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents GetPanel4 As System.Windows.Forms.Panel
    Friend WithEvents GetLabel1 As System.Windows.Forms.Label
    Friend WithEvents GetLinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents GetLabel2 As System.Windows.Forms.Label
    Friend WithEvents GetLabel3 As System.Windows.Forms.Label
    Friend WithEvents GetLabel4 As System.Windows.Forms.Label
    Friend WithEvents GetLabel5 As System.Windows.Forms.Label
    Friend WithEvents GetLabel6 As System.Windows.Forms.Label
    Friend WithEvents GetHelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GetStatusTimer As System.Windows.Forms.Timer

End Class
