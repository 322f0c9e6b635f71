Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent() Handles Me.Activated
        If Me._componentsContainer IsNot Nothing Then Return
        Me._componentsContainer = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultipleProjects))
        Me.LinksImageList = New System.Windows.Forms.ImageList(Me._componentsContainer)
        Me.GetStatusBar = New System.Windows.Forms.StatusBar
        Me.GetStatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.GetStatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.GetMainImageList = New System.Windows.Forms.ImageList(Me._componentsContainer)
        Me.GetMenuItem8 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem9 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem1 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem2 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem3 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem4 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem5 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem6 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem7 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem102 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem112 = New System.Windows.Forms.MenuItem
        Me.GetMenuItem122 = New System.Windows.Forms.MenuItem
        Me.GetContextMenu01 = New System.Windows.Forms.ContextMenuStrip(Me._componentsContainer)
        Me.GetMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator08 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator09 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem33 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem34 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem29 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.GetOpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GetOpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.GetSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.GetOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GetToolStrip = New System.Windows.Forms.ToolStrip
        Me.GetToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.GetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.GetToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton2 = New System.Windows.Forms.ToolStripButton
        Me.GetToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.GetToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton01 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton1 = New System.Windows.Forms.ToolStripButton
        Me.GetMenuStrip = New System.Windows.Forms.MenuStrip
        Me.GetToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GetToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem02 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator01 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem03 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator02 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem04 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem05 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator03 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem07 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem06 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator04 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem31 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem32 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem35 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem08 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem09 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator05 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator06 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator07 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.SyntaxLanguage = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me._componentsContainer)
        Me.GetProjectsListView = New ReportListView.ReportListView
        Me.GetColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.GetFileNameColumn = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader01 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.GetColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.GetOpenCSharpProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.GetStatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetStatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetContextMenu01.SuspendLayout()
        Me.GetToolStrip.SuspendLayout()
        Me.GetMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'LinksImageList
        '
        Me.LinksImageList.ImageStream = CType(resources.GetObject(StringResources.GetString(729944872)), System.Windows.Forms.ImageListStreamer)
        Me.LinksImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.LinksImageList.Images.SetKeyName(0, StringResources.GetString(729980270))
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
        Me.LinksImageList.Images.SetKeyName(29, StringResources.GetString(730003085))
        Me.LinksImageList.Images.SetKeyName(30, "")
        Me.LinksImageList.Images.SetKeyName(31, "")
        Me.LinksImageList.Images.SetKeyName(32, "")
        Me.LinksImageList.Images.SetKeyName(33, "")
        Me.LinksImageList.Images.SetKeyName(34, "")
        Me.LinksImageList.Images.SetKeyName(35, "")
        Me.LinksImageList.Images.SetKeyName(36, "")
        Me.LinksImageList.Images.SetKeyName(37, "")
        Me.LinksImageList.Images.SetKeyName(38, "")
        '
        'GetStatusBar
        '
        Me.GetStatusBar.Location = New System.Drawing.Point(0, 502)
        Me.GetStatusBar.Name = StringResources.GetString(730003091)
        Me.GetStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.GetStatusBarPanel1, Me.GetStatusBarPanel2})
        Me.GetStatusBar.ShowPanels = True
        Me.GetStatusBar.Size = New System.Drawing.Size(1108, 23)
        Me.GetStatusBar.TabIndex = 1
        '
        'GetStatusBarPanel1
        '
        Me.GetStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.GetStatusBarPanel1.Name = StringResources.GetString(730003182)
        Me.GetStatusBarPanel1.Text = "FStatusBarFilename"
        Me.GetStatusBarPanel1.Width = 97
        '
        'GetStatusBarPanel2
        '
        Me.GetStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.GetStatusBarPanel2.Name = StringResources.GetString(730003160)
        Me.GetStatusBarPanel2.Width = 994
        '
        'GetMainImageList
        '
        Me.GetMainImageList.ImageStream = CType(resources.GetObject(StringResources.GetString(730002990)), System.Windows.Forms.ImageListStreamer)
        Me.GetMainImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.GetMainImageList.Images.SetKeyName(0, "")
        Me.GetMainImageList.Images.SetKeyName(1, "")
        Me.GetMainImageList.Images.SetKeyName(2, "")
        Me.GetMainImageList.Images.SetKeyName(3, "")
        Me.GetMainImageList.Images.SetKeyName(4, "")
        Me.GetMainImageList.Images.SetKeyName(5, "")
        Me.GetMainImageList.Images.SetKeyName(6, "")
        Me.GetMainImageList.Images.SetKeyName(7, "")
        Me.GetMainImageList.Images.SetKeyName(8, "")
        Me.GetMainImageList.Images.SetKeyName(9, "")
        Me.GetMainImageList.Images.SetKeyName(10, "")
        Me.GetMainImageList.Images.SetKeyName(11, "")
        Me.GetMainImageList.Images.SetKeyName(12, "")
        Me.GetMainImageList.Images.SetKeyName(13, "")
        Me.GetMainImageList.Images.SetKeyName(14, "")
        Me.GetMainImageList.Images.SetKeyName(15, "")
        Me.GetMainImageList.Images.SetKeyName(16, "")
        Me.GetMainImageList.Images.SetKeyName(17, "")
        Me.GetMainImageList.Images.SetKeyName(18, "")
        Me.GetMainImageList.Images.SetKeyName(19, "")
        Me.GetMainImageList.Images.SetKeyName(20, "")
        Me.GetMainImageList.Images.SetKeyName(21, "")
        Me.GetMainImageList.Images.SetKeyName(22, "")
        Me.GetMainImageList.Images.SetKeyName(23, "")
        Me.GetMainImageList.Images.SetKeyName(24, "")
        Me.GetMainImageList.Images.SetKeyName(25, "")
        Me.GetMainImageList.Images.SetKeyName(26, "")
        Me.GetMainImageList.Images.SetKeyName(27, "")
        Me.GetMainImageList.Images.SetKeyName(28, "")
        Me.GetMainImageList.Images.SetKeyName(29, "")
        Me.GetMainImageList.Images.SetKeyName(30, "")
        Me.GetMainImageList.Images.SetKeyName(31, "")
        Me.GetMainImageList.Images.SetKeyName(32, "")
        Me.GetMainImageList.Images.SetKeyName(33, "")
        Me.GetMainImageList.Images.SetKeyName(34, "")
        Me.GetMainImageList.Images.SetKeyName(35, "")
        Me.GetMainImageList.Images.SetKeyName(36, "")
        Me.GetMainImageList.Images.SetKeyName(37, "")
        Me.GetMainImageList.Images.SetKeyName(38, "")
        Me.GetMainImageList.Images.SetKeyName(39, "")
        Me.GetMainImageList.Images.SetKeyName(40, "")
        Me.GetMainImageList.Images.SetKeyName(41, "")
        Me.GetMainImageList.Images.SetKeyName(42, "")
        Me.GetMainImageList.Images.SetKeyName(43, "")
        Me.GetMainImageList.Images.SetKeyName(44, "")
        Me.GetMainImageList.Images.SetKeyName(45, "")
        Me.GetMainImageList.Images.SetKeyName(46, "")
        Me.GetMainImageList.Images.SetKeyName(47, "")
        '
        'GetMenuItem8
        '
        Me.GetMenuItem8.Index = -1
        Me.GetMenuItem8.Text = StringResources.GetString(729954463)
        '
        'GetMenuItem9
        '
        Me.GetMenuItem9.Index = -1
        Me.GetMenuItem9.Text = StringResources.GetString(729954463)
        '
        'GetMenuItem1
        '
        Me.GetMenuItem1.Index = -1
        Me.GetMenuItem1.Text = StringResources.GetString(730002997)
        '
        'GetMenuItem2
        '
        Me.GetMenuItem2.Index = -1
        Me.GetMenuItem2.ShowShortcut = False
        Me.GetMenuItem2.Text = StringResources.GetString(730002968)
        '
        'GetMenuItem3
        '
        Me.GetMenuItem3.Index = -1
        Me.GetMenuItem3.Text = StringResources.GetString(730003020)
        '
        'GetMenuItem4
        '
        Me.GetMenuItem4.Index = -1
        Me.GetMenuItem4.Text = StringResources.GetString(729954463)
        '
        'GetMenuItem5
        '
        Me.GetMenuItem5.Index = -1
        Me.GetMenuItem5.Text = StringResources.GetString(730002848)
        '
        'GetMenuItem6
        '
        Me.GetMenuItem6.Index = -1
        Me.GetMenuItem6.Text = StringResources.GetString(729954463)
        '
        'GetMenuItem7
        '
        Me.GetMenuItem7.Index = -1
        Me.GetMenuItem7.Text = StringResources.GetString(730002822)
        '
        'GetMenuItem102
        '
        Me.GetMenuItem102.Index = -1
        Me.GetMenuItem102.Text = StringResources.GetString(730002922)
        '
        'GetMenuItem112
        '
        Me.GetMenuItem112.Index = -1
        Me.GetMenuItem112.Text = StringResources.GetString(730002918)
        '
        'GetMenuItem122
        '
        Me.GetMenuItem122.Index = -1
        Me.GetMenuItem122.Text = StringResources.GetString(730002931)
        '
        'GetContextMenu01
        '
        Me.GetContextMenu01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem26, Me.GetSeparator08, Me.GetMenuItem28, Me.GetMenuItem27, Me.GetSeparator09, Me.GetMenuItem33, Me.GetMenuItem34, Me.Separator1, Me.MenuItem2, Me.GetSeparator10, Me.MenuItem11, Me.MenuItem16, Me.MenuItem18, Me.GetMenuItem29, Me.Separator2, Me.GetMenuItem30, Me.Separator7, Me.MenuItem33})
        Me.GetContextMenu01.Name = "cms1"
        Me.GetContextMenu01.Size = New System.Drawing.Size(266, 304)
        '
        'GetMenuItem26
        '
        Me.GetMenuItem26.Image = CType(resources.GetObject(StringResources.GetString(730002727)), System.Drawing.Image)
        Me.GetMenuItem26.Name = StringResources.GetString(730002706)
        Me.GetMenuItem26.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem26.Text = "New File"
        '
        'GetSeparator08
        '
        Me.GetSeparator08.Name = StringResources.GetString(729978814)
        Me.GetSeparator08.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem28
        '
        Me.GetMenuItem28.Image = ImageResources.FolderTree
        Me.GetMenuItem28.Name = StringResources.GetString(730002781)
        Me.GetMenuItem28.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem28.Text = "New Project"
        '
        'GetMenuItem27
        '
        Me.GetMenuItem27.Image = ImageResources.FolderTree
        Me.GetMenuItem27.Name = StringResources.GetString(730002572)
        Me.GetMenuItem27.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem27.Text = "Old Projects"
        '
        'GetSeparator09
        '
        Me.GetSeparator09.Name = StringResources.GetString(730002624)
        Me.GetSeparator09.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem33
        '
        Me.GetMenuItem33.Image = ImageResources.MenuImage1
        Me.GetMenuItem33.Name = StringResources.GetString(730002477)
        Me.GetMenuItem33.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem33.Text = StringResources.GetString(730002445)
        '
        'GetMenuItem34
        '
        Me.GetMenuItem34.Image = ImageResources.MenuImage1
        Me.GetMenuItem34.Name = StringResources.GetString(730002555)
        Me.GetMenuItem34.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem34.Text = StringResources.GetString(730002527)
        '
        'Separator1
        '
        Me.Separator1.Name = StringResources.GetString(730004401)
        Me.Separator1.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem2
        '
        Me.MenuItem2.Image = ImageResources.MenuImage2
        Me.MenuItem2.Name = StringResources.GetString(730004382)
        Me.MenuItem2.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem2.Text = StringResources.GetString(730004455)
        '
        'GetSeparator10
        '
        Me.GetSeparator10.Name = StringResources.GetString(729980662)
        Me.GetSeparator10.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem11
        '
        Me.MenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem28, Me.MenuItem31})
        Me.MenuItem11.Name = StringResources.GetString(730004427)
        Me.MenuItem11.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem11.Text = StringResources.GetString(730004434)
        '
        'MenuItem12
        '
        Me.MenuItem12.Name = StringResources.GetString(730004239)
        Me.MenuItem12.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem12.Text = StringResources.GetString(729956115)
        '
        'MenuItem13
        '
        Me.MenuItem13.Name = StringResources.GetString(730004249)
        Me.MenuItem13.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem13.Text = StringResources.GetString(729947436)
        '
        'MenuItem14
        '
        Me.MenuItem14.Name = StringResources.GetString(730004331)
        Me.MenuItem14.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem14.Text = StringResources.GetString(729947492)
        '
        'MenuItem15
        '
        Me.MenuItem15.Name = StringResources.GetString(730004325)
        Me.MenuItem15.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem15.Text = StringResources.GetString(729947324)
        '
        'MenuItem28
        '
        Me.MenuItem28.Name = StringResources.GetString(730004343)
        Me.MenuItem28.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem28.Text = StringResources.GetString(729947380)
        '
        'MenuItem31
        '
        Me.MenuItem31.Name = StringResources.GetString(730004289)
        Me.MenuItem31.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem31.Text = StringResources.GetString(729958069)
        '
        'MenuItem16
        '
        Me.MenuItem16.Name = StringResources.GetString(730004307)
        Me.MenuItem16.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem16.Text = StringResources.GetString(730004152)
        '
        'MenuItem18
        '
        Me.MenuItem18.Name = StringResources.GetString(730004113)
        Me.MenuItem18.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem18.Text = StringResources.GetString(730004210)
        '
        'GetMenuItem29
        '
        Me.GetMenuItem29.Image = ImageResources.Table_Delete
        Me.GetMenuItem29.Name = "RemoveFiles"
        Me.GetMenuItem29.ShortcutKeyDisplayString = ""
        Me.GetMenuItem29.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.GetMenuItem29.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem29.Text = "Remove Selected Files"
        '
        'Separator2
        '
        Me.Separator2.Name = StringResources.GetString(729980840)
        Me.Separator2.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem30
        '
        Me.GetMenuItem30.Image = ImageResources.SaveHS
        Me.GetMenuItem30.Name = StringResources.GetString(730004065)
        Me.GetMenuItem30.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem30.Text = "Close Project"
        '
        'Separator7
        '
        Me.Separator7.Name = StringResources.GetString(730003889)
        Me.Separator7.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem33
        '
        Me.MenuItem33.Name = StringResources.GetString(730003870)
        Me.MenuItem33.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem33.Text = StringResources.GetString(730003955)
        '
        'GetOpenFileDialog1
        '
        Me.GetOpenFileDialog1.DefaultExt = StringResources.GetString(730003910)
        Me.GetOpenFileDialog1.Filter = StringResources.GetString(730003932)
        '
        'GetOpenFileDialog2
        '
        Me.GetOpenFileDialog2.DefaultExt = StringResources.GetString(730003769)
        Me.GetOpenFileDialog2.Filter = StringResources.GetString(730003764)
        '
        'GetSaveFileDialog
        '
        Me.GetSaveFileDialog.DefaultExt = "xml"
        Me.GetSaveFileDialog.Filter = "XML files (*.xml)|*.xml|All Files (*.*)|*.*"
        Me.GetSaveFileDialog.Title = "Save Results File"
        '
        'GetOpenFileDialog
        '
        Me.GetOpenFileDialog.DefaultExt = "xml"
        Me.GetOpenFileDialog.Filter = "XML files (*.xml)|*.xml|All Files (*.*)|*.*"
        Me.GetOpenFileDialog.Title = "Open Project File"
        '
        'GetToolStrip
        '
        Me.GetToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripDropDownButton, Me.GetToolStripButton1, Me.GetToolStripButton2, Me.ToolButton2, Me.GetToolStripButton3, Me.GetToolStripButton5, Me.ToolStripButton4, Me.GetToolButton01, Me.ToolButton1})
        Me.GetToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.GetToolStrip.Name = "MainToolBar"
        Me.GetToolStrip.Size = New System.Drawing.Size(1108, 38)
        Me.GetToolStrip.TabIndex = 94
        Me.GetToolStrip.Text = "MainToolBar"
        '
        'GetToolStripDropDownButton
        '
        Me.GetToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem1, Me.GetToolStripMenuItem2, Me.GetToolStripMenuItem3, Me.GetToolStripMenuItem4})
        Me.GetToolStripDropDownButton.Image = CType(resources.GetObject("FSaveFile.Image"), System.Drawing.Image)
        Me.GetToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripDropDownButton.Name = "FSaveFile"
        Me.GetToolStripDropDownButton.Size = New System.Drawing.Size(117, 35)
        Me.GetToolStripDropDownButton.Text = "Save Dropdown"
        Me.GetToolStripDropDownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripMenuItem1
        '
        Me.GetToolStripMenuItem1.Image = CType(resources.GetObject("Save.Image"), System.Drawing.Image)
        Me.GetToolStripMenuItem1.Name = "Save"
        Me.GetToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem1.Text = "Save &Active Project To Output Directory"
        '
        'GetToolStripMenuItem2
        '
        Me.GetToolStripMenuItem2.Image = CType(resources.GetObject("SaveAll.Image"), System.Drawing.Image)
        Me.GetToolStripMenuItem2.Name = "SaveAll"
        Me.GetToolStripMenuItem2.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem2.Text = "Save &All Projects To Output Directory"
        '
        'GetToolStripMenuItem3
        '
        Me.GetToolStripMenuItem3.Image = CType(resources.GetObject("FCloseFile.Image"), System.Drawing.Image)
        Me.GetToolStripMenuItem3.Name = "FCloseFile"
        Me.GetToolStripMenuItem3.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem3.Text = "S&ave Selected"
        '
        'GetToolStripMenuItem4
        '
        Me.GetToolStripMenuItem4.Image = CType(resources.GetObject(StringResources.GetString(730005296)), System.Drawing.Image)
        Me.GetToolStripMenuItem4.Name = "SaveSelected"
        Me.GetToolStripMenuItem4.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem4.Text = "Save Selected"
        '
        'GetToolStripButton1
        '
        Me.GetToolStripButton1.Image = CType(resources.GetObject("FOpenFile.Image"), System.Drawing.Image)
        Me.GetToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton1.Name = "FOpenFile"
        Me.GetToolStripButton1.Size = New System.Drawing.Size(115, 35)
        Me.GetToolStripButton1.Text = "Open &File"
        Me.GetToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripButton2
        '
        Me.GetToolStripButton2.Image = CType(resources.GetObject(StringResources.GetString(730005232)), System.Drawing.Image)
        Me.GetToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton2.Name = "NewFile"
        Me.GetToolStripButton2.Size = New System.Drawing.Size(145, 35)
        Me.GetToolStripButton2.Text = "Close Project"
        Me.GetToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolButton2
        '
        Me.ToolButton2.Image = ImageResources.SaveHS
        Me.ToolButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton2.Name = "OpenProject"
        Me.ToolButton2.Size = New System.Drawing.Size(145, 35)
        Me.ToolButton2.Text = "Save Project"
        Me.ToolButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolButton2.Visible = False
        '
        'GetToolStripButton3
        '
        Me.GetToolStripButton3.Image = CType(resources.GetObject("SaveProject.Image"), System.Drawing.Image)
        Me.GetToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton3.Name = "SaveProject"
        Me.GetToolStripButton3.Size = New System.Drawing.Size(86, 35)
        Me.GetToolStripButton3.Text = "New File"
        Me.GetToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripButton5
        '
        Me.GetToolStripButton5.Image = CType(resources.GetObject("OpenOutputDir.Image"), System.Drawing.Image)
        Me.GetToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton5.Name = "OpenOutputDir"
        Me.GetToolStripButton5.Size = New System.Drawing.Size(119, 35)
        Me.GetToolStripButton5.Text = "New Project"
        Me.GetToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject(StringResources.GetString(730004975)), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "CleanOutputDir"
        Me.ToolStripButton4.Size = New System.Drawing.Size(98, 35)
        Me.ToolStripButton4.Text = "Old Projects"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolButton01
        '
        Me.GetToolButton01.Image = CType(resources.GetObject("ProjectProperty.Image"), System.Drawing.Image)
        Me.GetToolButton01.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton01.Name = "ProjectProperty"
        Me.GetToolButton01.Size = New System.Drawing.Size(72, 35)
        Me.GetToolButton01.Text = "Setting"
        Me.GetToolButton01.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolButton1
        '
        Me.ToolButton1.Image = CType(resources.GetObject(StringResources.GetString(730004843)), System.Drawing.Image)
        Me.ToolButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton1.Name = "TranslateProject"
        Me.ToolButton1.Size = New System.Drawing.Size(176, 35)
        Me.ToolButton1.Text = "Search for Projects"
        Me.ToolButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetMenuStrip
        '
        Me.GetMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem5, Me.GetToolStripMenuItem6, Me.MenuItem24, Me.GetToolStripMenuItem8, Me.GetToolStripMenuItem7, Me.MenuItem22})
        Me.GetMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.GetMenuStrip.Name = "FMainMenu"
        Me.GetMenuStrip.Size = New System.Drawing.Size(1108, 24)
        Me.GetMenuStrip.TabIndex = 95
        Me.GetMenuStrip.Text = "FMainMenu"
        '
        'GetToolStripMenuItem5
        '
        Me.GetToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem9, Me.GetToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.GetToolStripMenuItem13, Me.GetToolStripSeparator1, Me.ToolStripMenuItem14, Me.GetToolStripMenuItem15, Me.ToolStripSeparator2, Me.GetToolStripMenuItem16, Me.GetToolStripMenuItem17, Me.GetToolStripMenuItem18, Me.GetMenuItem02, Me.Separator4, Me.MenuItem21, Me.MenuItem17, Me.GetSeparator01, Me.GetMenuItem03, Me.Separator02, Me.GetMenuItem04})
        Me.GetToolStripMenuItem5.Name = "View_toolbar"
        Me.GetToolStripMenuItem5.Size = New System.Drawing.Size(37, 20)
        Me.GetToolStripMenuItem5.Text = "View"
        '
        'GetToolStripMenuItem9
        '
        Me.GetToolStripMenuItem9.Image = CType(resources.GetObject(StringResources.GetString(730004614)), System.Drawing.Image)
        Me.GetToolStripMenuItem9.Name = StringResources.GetString(730004722)
        Me.GetToolStripMenuItem9.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem9.Text = StringResources.GetString(730004692)
        '
        'GetToolStripMenuItem10
        '
        Me.GetToolStripMenuItem10.Image = CType(resources.GetObject(StringResources.GetString(730004541)), System.Drawing.Image)
        Me.GetToolStripMenuItem10.Name = StringResources.GetString(730004584)
        Me.GetToolStripMenuItem10.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem10.Text = StringResources.GetString(730004545)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject(StringResources.GetString(729998249)), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = StringResources.GetString(729998234)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(331, 22)
        Me.ToolStripMenuItem11.Text = StringResources.GetString(729998321)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject(StringResources.GetString(729998302)), System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = StringResources.GetString(729998095)
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(331, 22)
        Me.ToolStripMenuItem12.Text = StringResources.GetString(729998182)
        '
        'GetToolStripMenuItem13
        '
        Me.GetToolStripMenuItem13.Image = CType(resources.GetObject(StringResources.GetString(729998156)), System.Drawing.Image)
        Me.GetToolStripMenuItem13.Name = StringResources.GetString(729998001)
        Me.GetToolStripMenuItem13.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem13.Text = StringResources.GetString(729998060)
        '
        'GetToolStripSeparator1
        '
        Me.GetToolStripSeparator1.Name = StringResources.GetString(729949692)
        Me.GetToolStripSeparator1.Size = New System.Drawing.Size(328, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject(StringResources.GetString(729998026)), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = StringResources.GetString(729997875)
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(331, 22)
        Me.ToolStripMenuItem14.Text = StringResources.GetString(729997922)
        '
        'GetToolStripMenuItem15
        '
        Me.GetToolStripMenuItem15.Image = CType(resources.GetObject(StringResources.GetString(729997894)), System.Drawing.Image)
        Me.GetToolStripMenuItem15.Name = StringResources.GetString(729997705)
        Me.GetToolStripMenuItem15.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem15.Text = StringResources.GetString(729997818)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringResources.GetString(729978242)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(328, 6)
        '
        'GetToolStripMenuItem16
        '
        Me.GetToolStripMenuItem16.Image = CType(resources.GetObject(StringResources.GetString(729997784)), System.Drawing.Image)
        Me.GetToolStripMenuItem16.Name = StringResources.GetString(729997616)
        Me.GetToolStripMenuItem16.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem16.Text = "Save &Active Project To Output Directory"
        '
        'GetToolStripMenuItem17
        '
        Me.GetToolStripMenuItem17.Image = CType(resources.GetObject(StringResources.GetString(729997590)), System.Drawing.Image)
        Me.GetToolStripMenuItem17.Name = StringResources.GetString(729997637)
        Me.GetToolStripMenuItem17.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem17.Text = StringResources.GetString(729997490)
        '
        'GetToolStripMenuItem18
        '
        Me.GetToolStripMenuItem18.Image = CType(resources.GetObject(StringResources.GetString(729997469)), System.Drawing.Image)
        Me.GetToolStripMenuItem18.Name = StringResources.GetString(729997532)
        Me.GetToolStripMenuItem18.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem18.Text = StringResources.GetString(729997337)
        '
        'GetMenuItem02
        '
        Me.GetMenuItem02.Image = CType(resources.GetObject(StringResources.GetString(729997385)), System.Drawing.Image)
        Me.GetMenuItem02.Name = StringResources.GetString(729999294)
        Me.GetMenuItem02.Size = New System.Drawing.Size(331, 22)
        Me.GetMenuItem02.Text = StringResources.GetString(729999337)
        '
        'Separator4
        '
        Me.Separator4.Name = StringResources.GetString(729999306)
        Me.Separator4.Size = New System.Drawing.Size(328, 6)
        Me.Separator4.Visible = False
        '
        'MenuItem21
        '
        Me.MenuItem21.Name = StringResources.GetString(729999325)
        Me.MenuItem21.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem21.Text = StringResources.GetString(729999155)
        Me.MenuItem21.Visible = False
        '
        'MenuItem17
        '
        Me.MenuItem17.Name = StringResources.GetString(729999120)
        Me.MenuItem17.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem17.Text = StringResources.GetString(729999195)
        Me.MenuItem17.Visible = False
        '
        'GetSeparator01
        '
        Me.GetSeparator01.Name = StringResources.GetString(729978492)
        Me.GetSeparator01.Size = New System.Drawing.Size(328, 6)
        '
        'GetMenuItem03
        '
        Me.GetMenuItem03.Image = CType(resources.GetObject(StringResources.GetString(729998988)), System.Drawing.Image)
        Me.GetMenuItem03.Name = StringResources.GetString(729999100)
        Me.GetMenuItem03.Size = New System.Drawing.Size(331, 22)
        Me.GetMenuItem03.Text = "Open &File"
        '
        'Separator02
        '
        Me.Separator02.Name = StringResources.GetString(729977972)
        Me.Separator02.Size = New System.Drawing.Size(328, 6)
        '
        'GetMenuItem04
        '
        Me.GetMenuItem04.Image = CType(resources.GetObject(StringResources.GetString(729998890)), System.Drawing.Image)
        Me.GetMenuItem04.Name = StringResources.GetString(729977694)
        Me.GetMenuItem04.Size = New System.Drawing.Size(331, 22)
        Me.GetMenuItem04.Text = StringResources.GetString(729977530)
        '
        'GetToolStripMenuItem6
        '
        Me.GetToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem05, Me.GetSeparator03, Me.GetMenuItem07, Me.GetMenuItem06, Me.GetSeparator04, Me.GetMenuItem31, Me.GetMenuItem32, Me.GetSeparator12, Me.GetMenuItem35, Me.GetSeparator11, Me.MenuItem6, Me.GetMenuItem08, Me.GetMenuItem09, Me.Separator8, Me.MenuItem34})
        Me.GetToolStripMenuItem6.Name = StringResources.GetString(729998856)
        Me.GetToolStripMenuItem6.Size = New System.Drawing.Size(56, 20)
        Me.GetToolStripMenuItem6.Text = StringResources.GetString(729944726)
        '
        'GetMenuItem05
        '
        Me.GetMenuItem05.Image = ImageResources.NewFileImage
        Me.GetMenuItem05.Name = StringResources.GetString(729998953)
        Me.GetMenuItem05.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem05.Text = "New File"
        '
        'GetSeparator03
        '
        Me.GetSeparator03.Name = StringResources.GetString(729979417)
        Me.GetSeparator03.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem07
        '
        Me.GetMenuItem07.Image = ImageResources.FolderTree
        Me.GetMenuItem07.Name = StringResources.GetString(729998915)
        Me.GetMenuItem07.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem07.Text = "New Project"
        '
        'GetMenuItem06
        '
        Me.GetMenuItem06.Image = ImageResources.FolderTree
        Me.GetMenuItem06.Name = StringResources.GetString(729998771)
        Me.GetMenuItem06.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem06.Text = "Old Projects"
        '
        'GetSeparator04
        '
        Me.GetSeparator04.Name = StringResources.GetString(729979745)
        Me.GetSeparator04.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem31
        '
        Me.GetMenuItem31.Image = ImageResources.MenuImage1
        Me.GetMenuItem31.Name = StringResources.GetString(729998830)
        Me.GetMenuItem31.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem31.Text = StringResources.GetString(730002445)
        '
        'GetMenuItem32
        '
        Me.GetMenuItem32.Image = ImageResources.MenuImage1
        Me.GetMenuItem32.Name = StringResources.GetString(729998786)
        Me.GetMenuItem32.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem32.Text = StringResources.GetString(730002527)
        '
        'GetSeparator12
        '
        Me.GetSeparator12.Name = StringResources.GetString(729998650)
        Me.GetSeparator12.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem35
        '
        Me.GetMenuItem35.Image = ImageResources.MenuImage2
        Me.GetMenuItem35.Name = StringResources.GetString(729998599)
        Me.GetMenuItem35.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem35.Text = StringResources.GetString(730004455)
        '
        'GetSeparator11
        '
        Me.GetSeparator11.Name = StringResources.GetString(729998697)
        Me.GetSeparator11.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem6
        '
        Me.MenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10})
        Me.MenuItem6.Name = StringResources.GetString(729998710)
        Me.MenuItem6.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem6.Text = StringResources.GetString(729998685)
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = StringResources.GetString(729998474)
        Me.MenuItem7.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem7.Text = StringResources.GetString(729956115)
        '
        'MenuItem8
        '
        Me.MenuItem8.Name = StringResources.GetString(729998489)
        Me.MenuItem8.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem8.Text = StringResources.GetString(729947436)
        '
        'MenuItem9
        '
        Me.MenuItem9.Name = StringResources.GetString(729998568)
        Me.MenuItem9.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem9.Text = StringResources.GetString(729947492)
        '
        'MenuItem10
        '
        Me.MenuItem10.Name = StringResources.GetString(729998591)
        Me.MenuItem10.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem10.Text = StringResources.GetString(729947324)
        '
        'GetMenuItem08
        '
        Me.GetMenuItem08.Image = CType(resources.GetObject(StringResources.GetString(729998542)), System.Drawing.Image)
        Me.GetMenuItem08.Name = StringResources.GetString(729998386)
        Me.GetMenuItem08.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem08.Text = StringResources.GetString(729970372)
        '
        'GetMenuItem09
        '
        Me.GetMenuItem09.Image = CType(resources.GetObject(StringResources.GetString(729998444)), System.Drawing.Image)
        Me.GetMenuItem09.Name = StringResources.GetString(729998423)
        Me.GetMenuItem09.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem09.Text = "Close Project"
        '
        'Separator8
        '
        Me.Separator8.Name = StringResources.GetString(730000256)
        Me.Separator8.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem34
        '
        Me.MenuItem34.Name = StringResources.GetString(730000365)
        Me.MenuItem34.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem34.Text = StringResources.GetString(730003955)
        '
        'MenuItem24
        '
        Me.MenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem25})
        Me.MenuItem24.Name = StringResources.GetString(730000323)
        Me.MenuItem24.Size = New System.Drawing.Size(61, 20)
        Me.MenuItem24.Text = StringResources.GetString(730000172)
        '
        'MenuItem25
        '
        Me.MenuItem25.Image = ImageResources.C
        Me.MenuItem25.Name = "ToolStripMenuItem19"
        Me.MenuItem25.Size = New System.Drawing.Size(179, 22)
        Me.MenuItem25.Text = "Translation Options"
        '
        'GetToolStripMenuItem8
        '
        Me.GetToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem11, Me.GetMenuItem12, Me.GetMenuItem13, Me.GetMenuItem14, Me.GetMenuItem15, Me.GetMenuItem25, Me.GetMenuItem16, Me.GetSeparator05, Me.MenuItem19, Me.MenuItem20, Me.Separator3, Me.GetMenuItem17, Me.GetMenuItem18, Me.GetMenuItem19, Me.GetSeparator06, Me.GetMenuItem22, Me.GetMenuItem20, Me.GetMenuItem21, Me.GetSeparator07, Me.GetMenuItem23, Me.GetMenuItem24})
        Me.GetToolStripMenuItem8.Name = "MenuFile"
        Me.GetToolStripMenuItem8.Size = New System.Drawing.Size(59, 20)
        Me.GetToolStripMenuItem8.Text = "Projects"
        '
        'GetMenuItem11
        '
        Me.GetMenuItem11.Image = CType(resources.GetObject(StringResources.GetString(730000199)), System.Drawing.Image)
        Me.GetMenuItem11.Name = StringResources.GetString(730000010)
        Me.GetMenuItem11.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem11.Text = StringResources.GetString(730000123)
        '
        'GetMenuItem12
        '
        Me.GetMenuItem12.Image = ImageResources.MenuImage3
        Me.GetMenuItem12.Name = StringResources.GetString(730000090)
        Me.GetMenuItem12.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem12.Text = StringResources.GetString(729999925)
        '
        'GetMenuItem13
        '
        Me.GetMenuItem13.Image = ImageResources.MenuImage3
        Me.GetMenuItem13.Name = StringResources.GetString(729999894)
        Me.GetMenuItem13.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem13.Text = StringResources.GetString(729999937)
        '
        'GetMenuItem14
        '
        Me.GetMenuItem14.Image = CType(resources.GetObject(StringResources.GetString(729999777)), System.Drawing.Image)
        Me.GetMenuItem14.Name = StringResources.GetString(729999840)
        Me.GetMenuItem14.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem14.Text = StringResources.GetString(729999661)
        '
        'GetMenuItem15
        '
        Me.GetMenuItem15.Image = CType(resources.GetObject(StringResources.GetString(729999646)), System.Drawing.Image)
        Me.GetMenuItem15.Name = StringResources.GetString(729999711)
        Me.GetMenuItem15.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem15.Text = StringResources.GetString(729999494)
        '
        'GetMenuItem25
        '
        Me.GetMenuItem25.Image = ImageResources.MenuImage3
        Me.GetMenuItem25.Name = StringResources.GetString(729999601)
        Me.GetMenuItem25.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem25.Text = StringResources.GetString(729999575)
        '
        'GetMenuItem16
        '
        Me.GetMenuItem16.Image = CType(resources.GetObject(StringResources.GetString(729999360)), System.Drawing.Image)
        Me.GetMenuItem16.Name = StringResources.GetString(729999434)
        Me.GetMenuItem16.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem16.Text = StringResources.GetString(730001338)
        '
        'GetSeparator05
        '
        Me.GetSeparator05.Name = StringResources.GetString(729980729)
        Me.GetSeparator05.Size = New System.Drawing.Size(293, 6)
        '
        'MenuItem19
        '
        Me.MenuItem19.Image = CType(resources.GetObject(StringResources.GetString(730001304)), System.Drawing.Image)
        Me.MenuItem19.Name = StringResources.GetString(730001406)
        Me.MenuItem19.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem19.Text = StringResources.GetString(730001370)
        '
        'MenuItem20
        '
        Me.MenuItem20.Image = CType(resources.GetObject(StringResources.GetString(730001190)), System.Drawing.Image)
        Me.MenuItem20.Name = StringResources.GetString(730001179)
        Me.MenuItem20.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem20.Text = StringResources.GetString(730001254)
        '
        'Separator3
        '
        Me.Separator3.Name = StringResources.GetString(730001217)
        Me.Separator3.Size = New System.Drawing.Size(293, 6)
        '
        'GetMenuItem17
        '
        Me.GetMenuItem17.Image = CType(resources.GetObject(StringResources.GetString(730001070)), System.Drawing.Image)
        Me.GetMenuItem17.Name = StringResources.GetString(730001046)
        Me.GetMenuItem17.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem17.Text = StringResources.GetString(730001092)
        '
        'GetMenuItem18
        '
        Me.GetMenuItem18.Image = CType(resources.GetObject(StringResources.GetString(730000952)), System.Drawing.Image)
        Me.GetMenuItem18.Name = StringResources.GetString(730000999)
        Me.GetMenuItem18.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem18.Text = StringResources.GetString(730000980)
        '
        'GetMenuItem19
        '
        Me.GetMenuItem19.Image = CType(resources.GetObject(StringResources.GetString(730000783)), System.Drawing.Image)
        Me.GetMenuItem19.Name = StringResources.GetString(730000882)
        Me.GetMenuItem19.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem19.Text = StringResources.GetString(730000675)
        '
        'GetSeparator06
        '
        Me.GetSeparator06.Name = StringResources.GetString(729976932)
        Me.GetSeparator06.Size = New System.Drawing.Size(293, 6)
        '
        'GetMenuItem22
        '
        Me.GetMenuItem22.Image = CType(resources.GetObject(StringResources.GetString(730000642)), System.Drawing.Image)
        Me.GetMenuItem22.Name = StringResources.GetString(730000718)
        Me.GetMenuItem22.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem22.Text = StringResources.GetString(730000560)
        '
        'GetMenuItem20
        '
        Me.GetMenuItem20.Image = CType(resources.GetObject(StringResources.GetString(730000534)), System.Drawing.Image)
        Me.GetMenuItem20.Name = StringResources.GetString(730000593)
        Me.GetMenuItem20.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem20.Text = StringResources.GetString(730000410)
        '
        'GetMenuItem21
        '
        Me.GetMenuItem21.Image = CType(resources.GetObject(StringResources.GetString(730000511)), System.Drawing.Image)
        Me.GetMenuItem21.Name = StringResources.GetString(729994150)
        Me.GetMenuItem21.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem21.Text = StringResources.GetString(729994219)
        '
        'GetSeparator07
        '
        Me.GetSeparator07.Name = StringResources.GetString(729977309)
        Me.GetSeparator07.Size = New System.Drawing.Size(293, 6)
        '
        'GetMenuItem23
        '
        Me.GetMenuItem23.Image = CType(resources.GetObject(StringResources.GetString(729994228)), System.Drawing.Image)
        Me.GetMenuItem23.Name = StringResources.GetString(729994046)
        Me.GetMenuItem23.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem23.Text = StringResources.GetString(729994094)
        '
        'GetMenuItem24
        '
        Me.GetMenuItem24.Image = CType(resources.GetObject(StringResources.GetString(729994050)), System.Drawing.Image)
        Me.GetMenuItem24.Name = StringResources.GetString(729993866)
        Me.GetMenuItem24.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem24.Text = StringResources.GetString(729993976)
        '
        'GetToolStripMenuItem7
        '
        Me.GetToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem10, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        Me.GetToolStripMenuItem7.Name = StringResources.GetString(729993937)
        Me.GetToolStripMenuItem7.Size = New System.Drawing.Size(48, 20)
        Me.GetToolStripMenuItem7.Text = StringResources.GetString(729993788)
        '
        'GetMenuItem10
        '
        Me.GetMenuItem10.Image = CType(resources.GetObject(StringResources.GetString(729993736)), System.Drawing.Image)
        Me.GetMenuItem10.Name = StringResources.GetString(729993842)
        Me.GetMenuItem10.Size = New System.Drawing.Size(328, 22)
        Me.GetMenuItem10.Text = StringResources.GetString(729993634)
        '
        'MenuItem3
        '
        Me.MenuItem3.Image = ImageResources.MenuImage4
        Me.MenuItem3.Name = StringResources.GetString(729993625)
        Me.MenuItem3.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem3.Text = StringResources.GetString(729993719)
        '
        'MenuItem4
        '
        Me.MenuItem4.Image = ImageResources.Table_Delete
        Me.MenuItem4.Name = StringResources.GetString(729993531)
        Me.MenuItem4.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem4.Text = StringResources.GetString(729993581)
        '
        'MenuItem5
        '
        Me.MenuItem5.Image = ImageResources.MenuImage5
        Me.MenuItem5.Name = StringResources.GetString(729993552)
        Me.MenuItem5.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem5.Text = StringResources.GetString(729993372)
        '
        'MenuItem22
        '
        Me.MenuItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem23, Me.MenuItem26, Me.Separator5, Me.MenuItem27, Me.MenuItem29, Me.MenuItem32, Me.Separator6, Me.MenuItem35, Me.MenuItem36, Me.GetOpenCSharpProjectMenuItem, Me.GetSeparator22, Me.MenuItem30})
        Me.MenuItem22.Name = StringResources.GetString(729978175)
        Me.MenuItem22.Size = New System.Drawing.Size(50, 20)
        Me.MenuItem22.Text = StringResources.GetString(729978136)
        '
        'MenuItem23
        '
        Me.MenuItem23.Name = StringResources.GetString(729993409)
        Me.MenuItem23.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem23.Text = StringResources.GetString(729993217)
        '
        'MenuItem26
        '
        Me.MenuItem26.Name = StringResources.GetString(729993316)
        Me.MenuItem26.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem26.Text = StringResources.GetString(729995169)
        '
        'Separator5
        '
        Me.Separator5.Name = StringResources.GetString(729995153)
        Me.Separator5.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem27
        '
        Me.MenuItem27.Name = StringResources.GetString(729995262)
        Me.MenuItem27.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem27.Text = StringResources.GetString(729995054)
        '
        'MenuItem29
        '
        Me.MenuItem29.Name = StringResources.GetString(729995008)
        Me.MenuItem29.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem29.Text = StringResources.GetString(729995120)
        '
        'MenuItem32
        '
        Me.MenuItem32.Name = StringResources.GetString(729994923)
        Me.MenuItem32.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem32.Text = StringResources.GetString(729994929)
        '
        'Separator6
        '
        Me.Separator6.Name = StringResources.GetString(729994896)
        Me.Separator6.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem35
        '
        Me.MenuItem35.Name = StringResources.GetString(729995005)
        Me.MenuItem35.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem35.Text = StringResources.GetString(729994967)
        '
        'MenuItem36
        '
        Me.MenuItem36.Name = StringResources.GetString(729994759)
        Me.MenuItem36.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem36.Text = StringResources.GetString(729994854)
        '
        'GetSeparator22
        '
        Me.GetSeparator22.Name = StringResources.GetString(729994835)
        Me.GetSeparator22.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem30
        '
        Me.MenuItem30.Name = StringResources.GetString(729980627)
        Me.MenuItem30.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem30.Text = StringResources.GetString(729947906)
        '
        'GetProjectsListView
        '
        Me.GetProjectsListView.AllowDrop = True
        Me.GetProjectsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetProjectsListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetProjectsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.GetColumnHeader5, Me.GetFileNameColumn, Me.GetColumnHeader01, Me.GetColumnHeader2, Me.GetColumnHeader3, Me.GetColumnHeader6, Me.GetColumnHeader7, Me.GetColumnHeader4, Me.ColumnHeader8, Me.GetColumnHeader9, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.GetProjectsListView.ContextMenuStrip = Me.GetContextMenu01
        Me.GetProjectsListView.EvenColor = System.Drawing.Color.GhostWhite
        Me.GetProjectsListView.FullRowSelect = True
        Me.GetProjectsListView.GridLines = True
        Me.GetProjectsListView.HideSelection = False
        Me.GetProjectsListView.Location = New System.Drawing.Point(0, 65)
        Me.GetProjectsListView.Name = "ReportListView1"
        Me.GetProjectsListView.OddColor = System.Drawing.Color.White
        Me.GetProjectsListView.Size = New System.Drawing.Size(1108, 431)
        Me.GetProjectsListView.SmallImageList = Me.LinksImageList
        Me.GetProjectsListView.TabIndex = 95
        Me.GetProjectsListView.Tag = "RefReportList"
        Me.GetProjectsListView.UseCompatibleStateImageBehavior = False
        Me.GetProjectsListView.View = System.Windows.Forms.View.Details
        '
        'GetColumnHeader5
        '
        Me.GetColumnHeader5.Text = "Output File"
        Me.GetColumnHeader5.Width = 129
        '
        'GetFileNameColumn
        '
        Me.GetFileNameColumn.Text = "Path"
        Me.GetFileNameColumn.Width = 245
        '
        'GetColumnHeader01
        '
        Me.GetColumnHeader01.Text = "Sub-Type"
        Me.GetColumnHeader01.Width = 67
        '
        'GetColumnHeader2
        '
        Me.GetColumnHeader2.Text = "VS Proj"
        Me.GetColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader2.Width = 67
        '
        'GetColumnHeader3
        '
        Me.GetColumnHeader3.Text = "Entries"
        Me.GetColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader3.Width = 62
        '
        'GetColumnHeader6
        '
        Me.GetColumnHeader6.Text = "Items"
        Me.GetColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader6.Width = 66
        '
        'GetColumnHeader7
        '
        Me.GetColumnHeader7.Text = "Code"
        Me.GetColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader7.Width = 48
        '
        'GetColumnHeader4
        '
        Me.GetColumnHeader4.Text = "Tot Lines"
        Me.GetColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader4.Width = 107
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Dups"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 93
        '
        'GetColumnHeader9
        '
        Me.GetColumnHeader9.Text = "Add'l1"
        Me.GetColumnHeader9.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Add'l2"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Add'l3"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "SubItem"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 125
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Type"
        Me.ColumnHeader4.Width = 127
        '
        'GetOpenCSharpProjectMenuItem
        '
        Me.GetOpenCSharpProjectMenuItem.Name = StringResources.GetString(729994584)
        Me.GetOpenCSharpProjectMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.GetOpenCSharpProjectMenuItem.Text = StringResources.GetString(729994416)
        '
        'frmMultipleProjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1108, 525)
        Me.Controls.Add(Me.GetToolStrip)
        Me.Controls.Add(Me.GetMenuStrip)
        Me.Controls.Add(Me.GetProjectsListView)
        Me.Controls.Add(Me.GetStatusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMultipleProjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VbParse"
        CType(Me.GetStatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetStatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetContextMenu01.ResumeLayout(False)
        Me.GetToolStrip.ResumeLayout(False)
        Me.GetToolStrip.PerformLayout()
        Me.GetMenuStrip.ResumeLayout(False)
        Me.GetMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
