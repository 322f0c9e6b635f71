Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent() Handles Me.Activated
        If Me.GetProjectsListView IsNot Nothing Then Exit Sub
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultipleProjects))
        Me.GetLinksImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.GetStatusBar1 = New System.Windows.Forms.StatusBar()
        Me.GetStatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.GetStatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.GetMainImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.GetMenuItem8 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem9 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.StandaloneMenuItem4 = New System.Windows.Forms.MenuItem()
        Me.StandaloneMenuItem5 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem4 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem5 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem6 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem7 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem102 = New System.Windows.Forms.MenuItem()
        Me.StandaloneMenuItem11 = New System.Windows.Forms.MenuItem()
        Me.GetMenuItem122 = New System.Windows.Forms.MenuItem()
        Me.GetContextMenu01 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GetMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator08 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator09 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GetOpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.GetSaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GetOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.GetToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Button2 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GetButton01 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.GetMenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GetToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator02 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator03 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator04 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator05 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator06 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator07 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSharpSyntaxLanguage1 = New ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage(Me._components)
        Me.GetProjectsListView = New ReportListView.ReportListView()
        Me.GetColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.GetFileNameColumn = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader01 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.GetColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.GetOpenProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.GetStatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetStatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetContextMenu01.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GetMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GetLinksImageList
        '
        Me.GetLinksImageList.ImageStream = CType(resources.GetObject(StringTable.GetString(2089383100)), System.Windows.Forms.ImageListStreamer)
        Me.GetLinksImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.GetLinksImageList.Images.SetKeyName(0, StringTable.GetString(2089417466))
        Me.GetLinksImageList.Images.SetKeyName(1, "")
        Me.GetLinksImageList.Images.SetKeyName(2, "")
        Me.GetLinksImageList.Images.SetKeyName(3, "")
        Me.GetLinksImageList.Images.SetKeyName(4, "")
        Me.GetLinksImageList.Images.SetKeyName(5, "")
        Me.GetLinksImageList.Images.SetKeyName(6, "")
        Me.GetLinksImageList.Images.SetKeyName(7, "")
        Me.GetLinksImageList.Images.SetKeyName(8, "")
        Me.GetLinksImageList.Images.SetKeyName(9, "")
        Me.GetLinksImageList.Images.SetKeyName(10, "")
        Me.GetLinksImageList.Images.SetKeyName(11, "")
        Me.GetLinksImageList.Images.SetKeyName(12, "")
        Me.GetLinksImageList.Images.SetKeyName(13, "")
        Me.GetLinksImageList.Images.SetKeyName(14, "")
        Me.GetLinksImageList.Images.SetKeyName(15, "")
        Me.GetLinksImageList.Images.SetKeyName(16, "")
        Me.GetLinksImageList.Images.SetKeyName(17, "")
        Me.GetLinksImageList.Images.SetKeyName(18, "")
        Me.GetLinksImageList.Images.SetKeyName(19, "")
        Me.GetLinksImageList.Images.SetKeyName(20, "")
        Me.GetLinksImageList.Images.SetKeyName(21, "")
        Me.GetLinksImageList.Images.SetKeyName(22, "")
        Me.GetLinksImageList.Images.SetKeyName(23, "")
        Me.GetLinksImageList.Images.SetKeyName(24, "")
        Me.GetLinksImageList.Images.SetKeyName(25, "")
        Me.GetLinksImageList.Images.SetKeyName(26, "")
        Me.GetLinksImageList.Images.SetKeyName(27, "")
        Me.GetLinksImageList.Images.SetKeyName(28, "")
        Me.GetLinksImageList.Images.SetKeyName(29, "blank.ico")
        Me.GetLinksImageList.Images.SetKeyName(30, "")
        Me.GetLinksImageList.Images.SetKeyName(31, "")
        Me.GetLinksImageList.Images.SetKeyName(32, "")
        Me.GetLinksImageList.Images.SetKeyName(33, "")
        Me.GetLinksImageList.Images.SetKeyName(34, "")
        Me.GetLinksImageList.Images.SetKeyName(35, "")
        Me.GetLinksImageList.Images.SetKeyName(36, "")
        Me.GetLinksImageList.Images.SetKeyName(37, "")
        Me.GetLinksImageList.Images.SetKeyName(38, "")
        '
        'GetStatusBar1
        '
        Me.GetStatusBar1.Location = New System.Drawing.Point(0, 502)
        Me.GetStatusBar1.Name = "StatusBar1"
        Me.GetStatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.GetStatusBarPanel1, Me.GetStatusBarPanel2})
        Me.GetStatusBar1.ShowPanels = True
        Me.GetStatusBar1.Size = New System.Drawing.Size(1108, 23)
        Me.GetStatusBar1.TabIndex = 1
        '
        'GetStatusBarPanel1
        '
        Me.GetStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.GetStatusBarPanel1.Name = "StatusBarPanel1"
        Me.GetStatusBarPanel1.Text = StringTable.GetString(2089390437)
        Me.GetStatusBarPanel1.Width = 97
        '
        'GetStatusBarPanel2
        '
        Me.GetStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.GetStatusBarPanel2.Name = "StatusBarPanel2"
        Me.GetStatusBarPanel2.Width = 994
        '
        'GetMainImageList
        '
        Me.GetMainImageList.ImageStream = CType(resources.GetObject(StringTable.GetString(2089390522)), System.Windows.Forms.ImageListStreamer)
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
        Me.GetMenuItem8.Text = StringTable.GetString(2089377547)
        '
        'GetMenuItem9
        '
        Me.GetMenuItem9.Index = -1
        Me.GetMenuItem9.Text = StringTable.GetString(2089377547)
        '
        'GetMenuItem1
        '
        Me.GetMenuItem1.Index = -1
        Me.GetMenuItem1.Text = StringTable.GetString(2089390497)
        '
        'StandaloneMenuItem4
        '
        Me.StandaloneMenuItem4.Index = -1
        Me.StandaloneMenuItem4.ShowShortcut = False
        Me.StandaloneMenuItem4.Text = StringTable.GetString(2089390476)
        '
        'StandaloneMenuItem5
        '
        Me.StandaloneMenuItem5.Index = -1
        Me.StandaloneMenuItem5.Text = StringTable.GetString(2089390552)
        '
        'GetMenuItem4
        '
        Me.GetMenuItem4.Index = -1
        Me.GetMenuItem4.Text = StringTable.GetString(2089377547)
        '
        'GetMenuItem5
        '
        Me.GetMenuItem5.Index = -1
        Me.GetMenuItem5.Text = StringTable.GetString(2089390644)
        '
        'GetMenuItem6
        '
        Me.GetMenuItem6.Index = -1
        Me.GetMenuItem6.Text = StringTable.GetString(2089377547)
        '
        'GetMenuItem7
        '
        Me.GetMenuItem7.Index = -1
        Me.GetMenuItem7.Text = StringTable.GetString(2089390610)
        '
        'GetMenuItem102
        '
        Me.GetMenuItem102.Index = -1
        Me.GetMenuItem102.Text = StringTable.GetString(2089390718)
        '
        'StandaloneMenuItem11
        '
        Me.StandaloneMenuItem11.Index = -1
        Me.StandaloneMenuItem11.Text = StringTable.GetString(2089390706)
        '
        'GetMenuItem122
        '
        Me.GetMenuItem122.Index = -1
        Me.GetMenuItem122.Text = StringTable.GetString(2089390695)
        '
        'GetContextMenu01
        '
        Me.GetContextMenu01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem25, Me.GetSeparator08, Me.ContextMenuItem03, Me.GetMenuItem26, Me.GetSeparator09, Me.GetMenuItem32, Me.GetMenuItem33, Me.Separator1, Me.MenuItem1, Me.GetSeparator10, Me.MenuItem10, Me.MenuItem15, Me.MenuItem17, Me.GetMenuItem28, Me.Separator2, Me.GetMenuItem29, Me.Separator7, Me.MenuItem32})
        Me.GetContextMenu01.Name = StringTable.GetString(2089390662)
        Me.GetContextMenu01.Size = New System.Drawing.Size(266, 304)
        '
        'GetMenuItem25
        '
        Me.GetMenuItem25.Image = CType(resources.GetObject(StringTable.GetString(2089390771)), System.Drawing.Image)
        Me.GetMenuItem25.Name = StringTable.GetString(2089390726)
        Me.GetMenuItem25.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem25.Text = "Close"
        '
        'GetSeparator08
        '
        Me.GetSeparator08.Name = StringTable.GetString(2089414698)
        Me.GetSeparator08.Size = New System.Drawing.Size(262, 6)
        '
        'ContextMenuItem03
        '
        Me.ContextMenuItem03.Image = ImageResources.GetResourceImage01()
        Me.ContextMenuItem03.Name = StringTable.GetString(2089390793)
        Me.ContextMenuItem03.Size = New System.Drawing.Size(265, 22)
        Me.ContextMenuItem03.Text = "Add VBP File"
        '
        'GetMenuItem26
        '
        Me.GetMenuItem26.Image = ImageResources.GetResourceImage01()
        Me.GetMenuItem26.Name = StringTable.GetString(2089390872)
        Me.GetMenuItem26.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem26.Text = "Backup"
        '
        'GetSeparator09
        '
        Me.GetSeparator09.Name = StringTable.GetString(2089390932)
        Me.GetSeparator09.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem32
        '
        Me.GetMenuItem32.Image = ImageResources.GetResourceImage02()
        Me.GetMenuItem32.Name = StringTable.GetString(2089391033)
        Me.GetMenuItem32.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem32.Text = StringTable.GetString(2089391001)
        '
        'GetMenuItem33
        '
        Me.GetMenuItem33.Image = ImageResources.GetResourceImage02()
        Me.GetMenuItem33.Name = StringTable.GetString(2089391087)
        Me.GetMenuItem33.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem33.Text = StringTable.GetString(2089391051)
        '
        'Separator1
        '
        Me.Separator1.Name = StringTable.GetString(2089393189)
        Me.Separator1.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem1
        '
        Me.MenuItem1.Image = ImageResources.GetResourceImage03()
        Me.MenuItem1.Name = StringTable.GetString(2089393162)
        Me.MenuItem1.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem1.Text = StringTable.GetString(2089393267)
        '
        'GetSeparator10
        '
        Me.GetSeparator10.Name = StringTable.GetString(2089417058)
        Me.GetSeparator10.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem10
        '
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem27, Me.MenuItem30})
        Me.MenuItem10.Name = StringTable.GetString(2089393247)
        Me.MenuItem10.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem10.Text = StringTable.GetString(2089393222)
        '
        'MenuItem11
        '
        Me.MenuItem11.Name = StringTable.GetString(2089393307)
        Me.MenuItem11.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem11.Text = StringTable.GetString(2089375879)
        '
        'MenuItem12
        '
        Me.MenuItem12.Name = StringTable.GetString(2089393293)
        Me.MenuItem12.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem12.Text = StringTable.GetString(2089384632)
        '
        'MenuItem13
        '
        Me.MenuItem13.Name = StringTable.GetString(2089393407)
        Me.MenuItem13.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem13.Text = StringTable.GetString(2089384688)
        '
        'MenuItem14
        '
        Me.MenuItem14.Name = StringTable.GetString(2089393393)
        Me.MenuItem14.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem14.Text = StringTable.GetString(2089384744)
        '
        'MenuItem27
        '
        Me.MenuItem27.Name = StringTable.GetString(2089393379)
        Me.MenuItem27.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem27.Text = StringTable.GetString(2089384800)
        '
        'MenuItem30
        '
        Me.MenuItem30.Name = StringTable.GetString(2089393365)
        Me.MenuItem30.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem30.Text = StringTable.GetString(2089361697)
        '
        'MenuItem15
        '
        Me.MenuItem15.Name = StringTable.GetString(2089393351)
        Me.MenuItem15.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem15.Text = StringTable.GetString(2089393452)
        '
        'MenuItem17
        '
        Me.MenuItem17.Name = StringTable.GetString(2089393413)
        Me.MenuItem17.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem17.Text = StringTable.GetString(2089393510)
        '
        'GetMenuItem28
        '
        Me.GetMenuItem28.Image = ImageResources.GetResourceImage04()
        Me.GetMenuItem28.Name = StringTable.GetString(2089393475)
        Me.GetMenuItem28.ShortcutKeyDisplayString = ""
        Me.GetMenuItem28.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.GetMenuItem28.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem28.Text = StringTable.GetString(2089393556)
        '
        'Separator2
        '
        Me.Separator2.Name = StringTable.GetString(2089416764)
        Me.Separator2.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem29
        '
        Me.GetMenuItem29.Image = ImageResources.GetResourceImage05()
        Me.GetMenuItem29.Name = StringTable.GetString(2089393653)
        Me.GetMenuItem29.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem29.Text = "Delete From List"
        '
        'Separator7
        '
        Me.Separator7.Name = StringTable.GetString(2089393701)
        Me.Separator7.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem32
        '
        Me.MenuItem32.Name = StringTable.GetString(2089393674)
        Me.MenuItem32.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem32.Text = StringTable.GetString(2089393767)
        '
        'GetOpenFileDialog1
        '
        Me.GetOpenFileDialog1.DefaultExt = StringTable.GetString(2089393746)
        Me.GetOpenFileDialog1.Filter = StringTable.GetString(2089393736)
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.DefaultExt = StringTable.GetString(2089393837)
        Me.OpenFileDialog2.Filter = StringTable.GetString(2089393824)
        '
        'GetSaveFileDialog1
        '
        Me.GetSaveFileDialog1.DefaultExt = StringTable.GetString(2089393916)
        Me.GetSaveFileDialog1.Filter = StringTable.GetString(2089393906)
        Me.GetSaveFileDialog1.Title = StringTable.GetString(2089393875)
        '
        'GetOpenFileDialog
        '
        Me.GetOpenFileDialog.DefaultExt = StringTable.GetString(2089393916)
        Me.GetOpenFileDialog.Filter = StringTable.GetString(2089393906)
        Me.GetOpenFileDialog.Title = StringTable.GetString(2089393977)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripDropDownButton1, Me.ToolStripButton1, Me.GetToolStripButton2, Me.Button2, Me.GetToolStripButton3, Me.GetToolStripButton5, Me.GetToolStripButton4, Me.GetButton01, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1108, 38)
        Me.ToolStrip1.TabIndex = 94
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GetToolStripDropDownButton1
        '
        Me.GetToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem1, Me.ToolStripMenuItem2, Me.GetToolStripMenuItem3, Me.GetToolStripMenuItem4})
        Me.GetToolStripDropDownButton1.Image = CType(resources.GetObject(StringTable.GetString(2089393951)), System.Drawing.Image)
        Me.GetToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripDropDownButton1.Name = StringTable.GetString(2089394047)
        Me.GetToolStripDropDownButton1.Size = New System.Drawing.Size(117, 35)
        Me.GetToolStripDropDownButton1.Text = "Save Project"
        Me.GetToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripMenuItem1
        '
        Me.GetToolStripMenuItem1.Image = CType(resources.GetObject(StringTable.GetString(2089393995)), System.Drawing.Image)
        Me.GetToolStripMenuItem1.Name = StringTable.GetString(2089394091)
        Me.GetToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem1.Text = "Save Project And Back Up All Files (s_)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject(StringTable.GetString(2089394175)), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = StringTable.GetString(2089394148)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(296, 22)
        Me.ToolStripMenuItem2.Text = "Special Conversion"
        '
        'GetToolStripMenuItem3
        '
        Me.GetToolStripMenuItem3.Image = CType(resources.GetObject(StringTable.GetString(2089392176)), System.Drawing.Image)
        Me.GetToolStripMenuItem3.Name = StringTable.GetString(2089392128)
        Me.GetToolStripMenuItem3.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem3.Text = "Close Multiple Projects"
        '
        'GetToolStripMenuItem4
        '
        Me.GetToolStripMenuItem4.Image = CType(resources.GetObject(StringTable.GetString(2089392292)), System.Drawing.Image)
        Me.GetToolStripMenuItem4.Name = StringTable.GetString(2089392382)
        Me.GetToolStripMenuItem4.Size = New System.Drawing.Size(296, 22)
        Me.GetToolStripMenuItem4.Text = "Save And Exit"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject(StringTable.GetString(2089392445)), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = StringTable.GetString(2089392411)
        Me.ToolStripButton1.Size = New System.Drawing.Size(115, 35)
        Me.ToolStripButton1.Text = "Add VB Files"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripButton2
        '
        Me.GetToolStripButton2.Image = CType(resources.GetObject(StringTable.GetString(2089392484)), System.Drawing.Image)
        Me.GetToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton2.Name = StringTable.GetString(2089392573)
        Me.GetToolStripButton2.Size = New System.Drawing.Size(145, 35)
        Me.GetToolStripButton2.Text = "Delete From List"
        Me.GetToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Button2
        '
        Me.Button2.Image = ImageResources.GetResourceImage05()
        Me.Button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Button2.Name = StringTable.GetString(2089392540)
        Me.Button2.Size = New System.Drawing.Size(145, 35)
        Me.Button2.Text = "Convert Files"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.Visible = False
        '
        'GetToolStripButton3
        '
        Me.GetToolStripButton3.Image = CType(resources.GetObject(StringTable.GetString(2089392613)), System.Drawing.Image)
        Me.GetToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton3.Name = StringTable.GetString(2089392583)
        Me.GetToolStripButton3.Size = New System.Drawing.Size(86, 35)
        Me.GetToolStripButton3.Text = "Close"
        Me.GetToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripButton5
        '
        Me.GetToolStripButton5.Image = CType(resources.GetObject(StringTable.GetString(2089392687)), System.Drawing.Image)
        Me.GetToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton5.Name = StringTable.GetString(2089392658)
        Me.GetToolStripButton5.Size = New System.Drawing.Size(119, 35)
        Me.GetToolStripButton5.Text = "Add VBP File"
        Me.GetToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetToolStripButton4
        '
        Me.GetToolStripButton4.Image = CType(resources.GetObject(StringTable.GetString(2089392763)), System.Drawing.Image)
        Me.GetToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton4.Name = StringTable.GetString(2089392730)
        Me.GetToolStripButton4.Size = New System.Drawing.Size(98, 35)
        Me.GetToolStripButton4.Text = "Backup"
        Me.GetToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetButton01
        '
        Me.GetButton01.Image = CType(resources.GetObject(StringTable.GetString(2089392831)), System.Drawing.Image)
        Me.GetButton01.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetButton01.Name = StringTable.GetString(2089392805)
        Me.GetButton01.Size = New System.Drawing.Size(72, 35)
        Me.GetButton01.Text = "Update"
        Me.GetButton01.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject(StringTable.GetString(2089392895)), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = StringTable.GetString(2089392855)
        Me.ToolStripButton6.Size = New System.Drawing.Size(176, 35)
        Me.ToolStripButton6.Text = "Insert Updated Code"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GetMenuStrip1
        '
        Me.GetMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem5, Me.GetToolStripMenuItem6, Me.MenuItem23, Me.GetToolStripMenuItem8, Me.GetToolStripMenuItem7, Me.MenuItem21})
        Me.GetMenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.GetMenuStrip1.Name = "MenuStrip1"
        Me.GetMenuStrip1.Size = New System.Drawing.Size(1108, 24)
        Me.GetMenuStrip1.TabIndex = 95
        Me.GetMenuStrip1.Text = "MenuStrip1"
        '
        'GetToolStripMenuItem5
        '
        Me.GetToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem9, Me.GetToolStripMenuItem10, Me.GetToolStripMenuItem11, Me.GetToolStripMenuItem12, Me.GetToolStripMenuItem13, Me.GetToolStripSeparator1, Me.GetToolStripMenuItem14, Me.GetToolStripMenuItem15, Me.GetToolStripSeparator2, Me.GetToolStripMenuItem16, Me.GetToolStripMenuItem17, Me.ToolStripMenuItem18, Me.MenuItem01, Me.Separator4, Me.MenuItem20, Me.MenuItem16, Me.Separator13, Me.GetMenuItem02, Me.GetSeparator02, Me.MenuItem03})
        Me.GetToolStripMenuItem5.Name = StringTable.GetString(2089403720)
        Me.GetToolStripMenuItem5.Size = New System.Drawing.Size(37, 20)
        Me.GetToolStripMenuItem5.Text = StringTable.GetString(2089378089)
        '
        'GetToolStripMenuItem9
        '
        Me.GetToolStripMenuItem9.Image = CType(resources.GetObject(StringTable.GetString(2089392914)), System.Drawing.Image)
        Me.GetToolStripMenuItem9.Name = StringTable.GetString(2089392998)
        Me.GetToolStripMenuItem9.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem9.Text = StringTable.GetString(2089392960)
        '
        'GetToolStripMenuItem10
        '
        Me.GetToolStripMenuItem10.Image = CType(resources.GetObject(StringTable.GetString(2089393065)), System.Drawing.Image)
        Me.GetToolStripMenuItem10.Name = StringTable.GetString(2089393148)
        Me.GetToolStripMenuItem10.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem10.Text = StringTable.GetString(2089393109)
        '
        'GetToolStripMenuItem11
        '
        Me.GetToolStripMenuItem11.Image = CType(resources.GetObject(StringTable.GetString(2089387069)), System.Drawing.Image)
        Me.GetToolStripMenuItem11.Name = StringTable.GetString(2089387022)
        Me.GetToolStripMenuItem11.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem11.Text = StringTable.GetString(2089387109)
        '
        'GetToolStripMenuItem12
        '
        Me.GetToolStripMenuItem12.Image = CType(resources.GetObject(StringTable.GetString(2089387082)), System.Drawing.Image)
        Me.GetToolStripMenuItem12.Name = StringTable.GetString(2089387163)
        Me.GetToolStripMenuItem12.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem12.Text = StringTable.GetString(2089387250)
        '
        'GetToolStripMenuItem13
        '
        Me.GetToolStripMenuItem13.Image = CType(resources.GetObject(StringTable.GetString(2089387224)), System.Drawing.Image)
        Me.GetToolStripMenuItem13.Name = StringTable.GetString(2089387301)
        Me.GetToolStripMenuItem13.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem13.Text = StringTable.GetString(2089387384)
        '
        'GetToolStripSeparator1
        '
        Me.GetToolStripSeparator1.Name = StringTable.GetString(2089370216)
        Me.GetToolStripSeparator1.Size = New System.Drawing.Size(328, 6)
        '
        'GetToolStripMenuItem14
        '
        Me.GetToolStripMenuItem14.Image = CType(resources.GetObject(StringTable.GetString(2089387358)), System.Drawing.Image)
        Me.GetToolStripMenuItem14.Name = StringTable.GetString(2089387431)
        Me.GetToolStripMenuItem14.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem14.Text = StringTable.GetString(2089387510)
        '
        'GetToolStripMenuItem15
        '
        Me.GetToolStripMenuItem15.Image = CType(resources.GetObject(StringTable.GetString(2089387474)), System.Drawing.Image)
        Me.GetToolStripMenuItem15.Name = StringTable.GetString(2089387549)
        Me.GetToolStripMenuItem15.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem15.Text = StringTable.GetString(2089387630)
        '
        'GetToolStripSeparator2
        '
        Me.GetToolStripSeparator2.Name = StringTable.GetString(2089415190)
        Me.GetToolStripSeparator2.Size = New System.Drawing.Size(328, 6)
        '
        'GetToolStripMenuItem16
        '
        Me.GetToolStripMenuItem16.Image = CType(resources.GetObject(StringTable.GetString(2089387596)), System.Drawing.Image)
        Me.GetToolStripMenuItem16.Name = StringTable.GetString(2089387684)
        Me.GetToolStripMenuItem16.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem16.Text = "Save Project And Back Up All Files (s_)"
        '
        'GetToolStripMenuItem17
        '
        Me.GetToolStripMenuItem17.Image = CType(resources.GetObject(StringTable.GetString(2089387650)), System.Drawing.Image)
        Me.GetToolStripMenuItem17.Name = StringTable.GetString(2089387729)
        Me.GetToolStripMenuItem17.Size = New System.Drawing.Size(331, 22)
        Me.GetToolStripMenuItem17.Text = StringTable.GetString(2089387814)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = CType(resources.GetObject(StringTable.GetString(2089387785)), System.Drawing.Image)
        Me.ToolStripMenuItem18.Name = StringTable.GetString(2089387848)
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(331, 22)
        Me.ToolStripMenuItem18.Text = StringTable.GetString(2089387917)
        '
        'MenuItem01
        '
        Me.MenuItem01.Image = CType(resources.GetObject(StringTable.GetString(2089387997)), System.Drawing.Image)
        Me.MenuItem01.Name = StringTable.GetString(2089386026)
        Me.MenuItem01.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem01.Text = StringTable.GetString(2089386109)
        '
        'Separator4
        '
        Me.Separator4.Name = StringTable.GetString(2089386078)
        Me.Separator4.Size = New System.Drawing.Size(328, 6)
        Me.Separator4.Visible = False
        '
        'MenuItem20
        '
        Me.MenuItem20.Name = StringTable.GetString(2089386057)
        Me.MenuItem20.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem20.Text = StringTable.GetString(2089386151)
        Me.MenuItem20.Visible = False
        '
        'MenuItem16
        '
        Me.MenuItem16.Name = StringTable.GetString(2089386116)
        Me.MenuItem16.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem16.Text = StringTable.GetString(2089386191)
        Me.MenuItem16.Visible = False
        '
        'Separator13
        '
        Me.Separator13.Name = StringTable.GetString(2089415144)
        Me.Separator13.Size = New System.Drawing.Size(328, 6)
        '
        'GetMenuItem02
        '
        Me.GetMenuItem02.Image = CType(resources.GetObject(StringTable.GetString(2089386264)), System.Drawing.Image)
        Me.GetMenuItem02.Name = StringTable.GetString(2089386344)
        Me.GetMenuItem02.Size = New System.Drawing.Size(331, 22)
        Me.GetMenuItem02.Text = "Add VB Files"
        '
        'GetSeparator02
        '
        Me.GetSeparator02.Name = StringTable.GetString(2089415648)
        Me.GetSeparator02.Size = New System.Drawing.Size(328, 6)
        '
        'MenuItem03
        '
        Me.MenuItem03.Image = CType(resources.GetObject(StringTable.GetString(2089386430)), System.Drawing.Image)
        Me.MenuItem03.Name = StringTable.GetString(2089415882)
        Me.MenuItem03.Size = New System.Drawing.Size(331, 22)
        Me.MenuItem03.Text = StringTable.GetString(2089415982)
        '
        'GetToolStripMenuItem6
        '
        Me.GetToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem04, Me.GetSeparator03, Me.GetMenuItem06, Me.GetMenuItem05, Me.Separator04, Me.GetMenuItem30, Me.GetMenuItem31, Me.Separator12, Me.GetMenuItem34, Me.GetSeparator11, Me.MenuItem5, Me.GetMenuItem07, Me.GetMenuItem08, Me.Separator8, Me.MenuItem33})
        Me.GetToolStripMenuItem6.Name = StringTable.GetString(2089386396)
        Me.GetToolStripMenuItem6.Size = New System.Drawing.Size(56, 20)
        Me.GetToolStripMenuItem6.Text = StringTable.GetString(2089383170)
        '
        'GetMenuItem04
        '
        Me.GetMenuItem04.Image = ImageResources.GetResourceImage06()
        Me.GetMenuItem04.Name = StringTable.GetString(2089386493)
        Me.GetMenuItem04.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem04.Text = "Close"
        '
        'GetSeparator03
        '
        Me.GetSeparator03.Name = StringTable.GetString(2089418125)
        Me.GetSeparator03.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem06
        '
        Me.GetMenuItem06.Image = ImageResources.GetResourceImage01()
        Me.GetMenuItem06.Name = StringTable.GetString(2089386455)
        Me.GetMenuItem06.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem06.Text = "Add VBP File"
        '
        'GetMenuItem05
        '
        Me.GetMenuItem05.Image = ImageResources.GetResourceImage01()
        Me.GetMenuItem05.Name = StringTable.GetString(2089386535)
        Me.GetMenuItem05.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem05.Text = "Backup"
        '
        'Separator04
        '
        Me.Separator04.Name = StringTable.GetString(2089417973)
        Me.Separator04.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem30
        '
        Me.GetMenuItem30.Image = ImageResources.GetResourceImage02()
        Me.GetMenuItem30.Name = StringTable.GetString(2089386618)
        Me.GetMenuItem30.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem30.Text = StringTable.GetString(2089391001)
        '
        'GetMenuItem31
        '
        Me.GetMenuItem31.Image = ImageResources.GetResourceImage02()
        Me.GetMenuItem31.Name = StringTable.GetString(2089386582)
        Me.GetMenuItem31.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem31.Text = StringTable.GetString(2089391051)
        '
        'Separator12
        '
        Me.Separator12.Name = StringTable.GetString(2089386670)
        Me.Separator12.Size = New System.Drawing.Size(262, 6)
        '
        'GetMenuItem34
        '
        Me.GetMenuItem34.Image = ImageResources.GetResourceImage03()
        Me.GetMenuItem34.Name = StringTable.GetString(2089386643)
        Me.GetMenuItem34.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem34.Text = StringTable.GetString(2089393267)
        '
        'GetSeparator11
        '
        Me.GetSeparator11.Name = StringTable.GetString(2089386749)
        Me.GetSeparator11.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem5
        '
        Me.MenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
        Me.MenuItem5.Name = StringTable.GetString(2089386722)
        Me.MenuItem5.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem5.Text = StringTable.GetString(2089386697)
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = StringTable.GetString(2089386782)
        Me.MenuItem6.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem6.Text = StringTable.GetString(2089375879)
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = StringTable.GetString(2089386765)
        Me.MenuItem7.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem7.Text = StringTable.GetString(2089384632)
        '
        'MenuItem8
        '
        Me.MenuItem8.Name = StringTable.GetString(2089386876)
        Me.MenuItem8.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem8.Text = StringTable.GetString(2089384688)
        '
        'MenuItem9
        '
        Me.MenuItem9.Name = StringTable.GetString(2089386859)
        Me.MenuItem9.Size = New System.Drawing.Size(98, 22)
        Me.MenuItem9.Text = StringTable.GetString(2089384744)
        '
        'GetMenuItem07
        '
        Me.GetMenuItem07.Image = CType(resources.GetObject(StringTable.GetString(2089386842)), System.Drawing.Image)
        Me.GetMenuItem07.Name = StringTable.GetString(2089386918)
        Me.GetMenuItem07.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem07.Text = StringTable.GetString(2089357648)
        '
        'GetMenuItem08
        '
        Me.GetMenuItem08.Image = CType(resources.GetObject(StringTable.GetString(2089387000)), System.Drawing.Image)
        Me.GetMenuItem08.Name = StringTable.GetString(2089386947)
        Me.GetMenuItem08.Size = New System.Drawing.Size(265, 22)
        Me.GetMenuItem08.Text = "Delete From List"
        '
        'Separator8
        '
        Me.Separator8.Name = StringTable.GetString(2089389076)
        Me.Separator8.Size = New System.Drawing.Size(262, 6)
        '
        'MenuItem33
        '
        Me.MenuItem33.Name = StringTable.GetString(2089389177)
        Me.MenuItem33.Size = New System.Drawing.Size(265, 22)
        Me.MenuItem33.Text = StringTable.GetString(2089393767)
        '
        'MenuItem23
        '
        Me.MenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem24})
        Me.MenuItem23.Name = StringTable.GetString(2089389143)
        Me.MenuItem23.Size = New System.Drawing.Size(61, 20)
        Me.MenuItem23.Text = StringTable.GetString(2089389240)
        '
        'MenuItem24
        '
        Me.MenuItem24.Image = ImageResources.GetResourceImage07()
        Me.MenuItem24.Name = StringTable.GetString(2089389226)
        Me.MenuItem24.Size = New System.Drawing.Size(179, 22)
        Me.MenuItem24.Text = StringTable.GetString(2089414839)
        '
        'GetToolStripMenuItem8
        '
        Me.GetToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem10, Me.GetMenuItem11, Me.GetMenuItem12, Me.GetMenuItem13, Me.GetMenuItem14, Me.GetMenuItem24, Me.GetMenuItem15, Me.GetSeparator05, Me.MenuItem18, Me.MenuItem19, Me.Separator3, Me.MenuItem36, Me.GetMenuItem17, Me.GetMenuItem18, Me.Separator06, Me.GetMenuItem21, Me.MenuItem37, Me.GetMenuItem20, Me.GetSeparator07, Me.GetMenuItem22, Me.GetMenuItem23})
        Me.GetToolStripMenuItem8.Name = StringTable.GetString(2089389184)
        Me.GetToolStripMenuItem8.Size = New System.Drawing.Size(59, 20)
        Me.GetToolStripMenuItem8.Text = StringTable.GetString(2089389281)
        '
        'GetMenuItem10
        '
        Me.GetMenuItem10.Image = CType(resources.GetObject(StringTable.GetString(2089389267)), System.Drawing.Image)
        Me.GetMenuItem10.Name = StringTable.GetString(2089389342)
        Me.GetMenuItem10.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem10.Text = StringTable.GetString(2089389423)
        '
        'GetMenuItem11
        '
        Me.GetMenuItem11.Image = ImageResources.GetResourceImage08()
        Me.GetMenuItem11.Name = StringTable.GetString(2089389390)
        Me.GetMenuItem11.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem11.Text = StringTable.GetString(2089389473)
        '
        'GetMenuItem12
        '
        Me.GetMenuItem12.Image = ImageResources.GetResourceImage08()
        Me.GetMenuItem12.Name = StringTable.GetString(2089389442)
        Me.GetMenuItem12.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem12.Text = StringTable.GetString(2089389525)
        '
        'GetMenuItem13
        '
        Me.GetMenuItem13.Image = CType(resources.GetObject(StringTable.GetString(2089389621)), System.Drawing.Image)
        Me.GetMenuItem13.Name = StringTable.GetString(2089389684)
        Me.GetMenuItem13.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem13.Text = StringTable.GetString(2089389753)
        '
        'GetMenuItem14
        '
        Me.GetMenuItem14.Image = CType(resources.GetObject(StringTable.GetString(2089389706)), System.Drawing.Image)
        Me.GetMenuItem14.Name = StringTable.GetString(2089389771)
        Me.GetMenuItem14.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem14.Text = StringTable.GetString(2089389842)
        '
        'GetMenuItem24
        '
        Me.GetMenuItem24.Image = ImageResources.GetResourceImage08()
        Me.GetMenuItem24.Name = StringTable.GetString(2089389925)
        Me.GetMenuItem24.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem24.Text = StringTable.GetString(2089389891)
        '
        'GetMenuItem15
        '
        Me.GetMenuItem15.Image = CType(resources.GetObject(StringTable.GetString(2089389972)), System.Drawing.Image)
        Me.GetMenuItem15.Name = StringTable.GetString(2089390046)
        Me.GetMenuItem15.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem15.Text = StringTable.GetString(2089388078)
        '
        'GetSeparator05
        '
        Me.GetSeparator05.Name = StringTable.GetString(2089416877)
        Me.GetSeparator05.Size = New System.Drawing.Size(293, 6)
        '
        'MenuItem18
        '
        Me.MenuItem18.Image = CType(resources.GetObject(StringTable.GetString(2089388044)), System.Drawing.Image)
        Me.MenuItem18.Name = StringTable.GetString(2089388138)
        Me.MenuItem18.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem18.Text = StringTable.GetString(2089388110)
        '
        'MenuItem19
        '
        Me.MenuItem19.Image = CType(resources.GetObject(StringTable.GetString(2089388210)), System.Drawing.Image)
        Me.MenuItem19.Name = StringTable.GetString(2089388175)
        Me.MenuItem19.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem19.Text = StringTable.GetString(2089388274)
        '
        'Separator3
        '
        Me.Separator3.Name = StringTable.GetString(2089388245)
        Me.Separator3.Size = New System.Drawing.Size(293, 6)
        '
        'MenuItem36
        '
        Me.MenuItem36.Image = CType(resources.GetObject(StringTable.GetString(2089388346)), System.Drawing.Image)
        Me.MenuItem36.Name = StringTable.GetString(2089388290)
        Me.MenuItem36.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem36.Text = StringTable.GetString(2089388368)
        '
        'GetMenuItem17
        '
        Me.GetMenuItem17.Image = CType(resources.GetObject(StringTable.GetString(2089388460)), System.Drawing.Image)
        Me.GetMenuItem17.Name = StringTable.GetString(2089388531)
        Me.GetMenuItem17.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem17.Text = StringTable.GetString(2089388480)
        '
        'GetMenuItem18
        '
        Me.GetMenuItem18.Image = CType(resources.GetObject(StringTable.GetString(2089388571)), System.Drawing.Image)
        Me.GetMenuItem18.Name = StringTable.GetString(2089388646)
        Me.GetMenuItem18.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem18.Text = StringTable.GetString(2089388727)
        '
        'Separator06
        '
        Me.Separator06.Name = StringTable.GetString(2089416688)
        Me.Separator06.Size = New System.Drawing.Size(293, 6)
        '
        'GetMenuItem21
        '
        Me.GetMenuItem21.Image = CType(resources.GetObject(StringTable.GetString(2089388694)), System.Drawing.Image)
        Me.GetMenuItem21.Name = StringTable.GetString(2089388762)
        Me.GetMenuItem21.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem21.Text = StringTable.GetString(2089388836)
        '
        'MenuItem37
        '
        Me.MenuItem37.Image = CType(resources.GetObject(StringTable.GetString(2089388802)), System.Drawing.Image)
        Me.MenuItem37.Name = StringTable.GetString(2089388869)
        Me.MenuItem37.Size = New System.Drawing.Size(296, 22)
        Me.MenuItem37.Text = StringTable.GetString(2089388942)
        '
        'GetMenuItem20
        '
        Me.GetMenuItem20.Image = CType(resources.GetObject(StringTable.GetString(2089389035)), System.Drawing.Image)
        Me.GetMenuItem20.Name = StringTable.GetString(2089399346)
        Me.GetMenuItem20.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem20.Text = StringTable.GetString(2089399423)
        '
        'GetSeparator07
        '
        Me.GetSeparator07.Name = StringTable.GetString(2089416265)
        Me.GetSeparator07.Size = New System.Drawing.Size(293, 6)
        '
        'GetMenuItem22
        '
        Me.GetMenuItem22.Image = CType(resources.GetObject(StringTable.GetString(2089399392)), System.Drawing.Image)
        Me.GetMenuItem22.Name = StringTable.GetString(2089399466)
        Me.GetMenuItem22.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem22.Text = StringTable.GetString(2089399546)
        '
        'GetMenuItem23
        '
        Me.GetMenuItem23.Image = CType(resources.GetObject(StringTable.GetString(2089399510)), System.Drawing.Image)
        Me.GetMenuItem23.Name = StringTable.GetString(2089399582)
        Me.GetMenuItem23.Size = New System.Drawing.Size(296, 22)
        Me.GetMenuItem23.Text = StringTable.GetString(2089399660)
        '
        'GetToolStripMenuItem7
        '
        Me.GetToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem09, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4})
        Me.GetToolStripMenuItem7.Name = StringTable.GetString(2089399621)
        Me.GetToolStripMenuItem7.Size = New System.Drawing.Size(48, 20)
        Me.GetToolStripMenuItem7.Text = StringTable.GetString(2089399720)
        '
        'GetMenuItem09
        '
        Me.GetMenuItem09.Image = CType(resources.GetObject(StringTable.GetString(2089399708)), System.Drawing.Image)
        Me.GetMenuItem09.Name = StringTable.GetString(2089399782)
        Me.GetMenuItem09.Size = New System.Drawing.Size(328, 22)
        Me.GetMenuItem09.Text = StringTable.GetString(2089399862)
        '
        'MenuItem2
        '
        Me.MenuItem2.Image = ImageResources.GetResourceImage09()
        Me.MenuItem2.Name = StringTable.GetString(2089399821)
        Me.MenuItem2.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem2.Text = StringTable.GetString(2089399907)
        '
        'MenuItem3
        '
        Me.MenuItem3.Image = ImageResources.GetResourceImage04()
        Me.MenuItem3.Name = StringTable.GetString(2089399983)
        Me.MenuItem3.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem3.Text = StringTable.GetString(2089400057)
        '
        'MenuItem4
        '
        Me.MenuItem4.Image = ImageResources.GetResourceImage10()
        Me.MenuItem4.Name = StringTable.GetString(2089400004)
        Me.MenuItem4.Size = New System.Drawing.Size(328, 22)
        Me.MenuItem4.Text = StringTable.GetString(2089400072)
        '
        'MenuItem21
        '
        Me.MenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem22, Me.MenuItem25, Me.Separator5, Me.MenuItem26, Me.MenuItem28, Me.MenuItem31, Me.Separator6, Me.MenuItem34, Me.MenuItem35, Me.GetOpenProjectMenuItem, Me.Separator9, Me.MenuItem29})
        Me.MenuItem21.Name = StringTable.GetString(2089415339)
        Me.MenuItem21.Size = New System.Drawing.Size(50, 20)
        Me.MenuItem21.Text = StringTable.GetString(2089415308)
        '
        'MenuItem22
        '
        Me.MenuItem22.Name = StringTable.GetString(2089400149)
        Me.MenuItem22.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem22.Text = StringTable.GetString(2089400213)
        '
        'MenuItem25
        '
        Me.MenuItem25.Name = StringTable.GetString(2089400304)
        Me.MenuItem25.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem25.Text = StringTable.GetString(2089398325)
        '
        'Separator5
        '
        Me.Separator5.Name = StringTable.GetString(2089398277)
        Me.Separator5.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem26
        '
        Me.MenuItem26.Name = StringTable.GetString(2089398378)
        Me.MenuItem26.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem26.Text = StringTable.GetString(2089398458)
        '
        'MenuItem28
        '
        Me.MenuItem28.Name = StringTable.GetString(2089398420)
        Me.MenuItem28.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem28.Text = StringTable.GetString(2089398500)
        '
        'MenuItem31
        '
        Me.MenuItem31.Name = StringTable.GetString(2089398591)
        Me.MenuItem31.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem31.Text = StringTable.GetString(2089398565)
        '
        'Separator6
        '
        Me.Separator6.Name = StringTable.GetString(2089398532)
        Me.Separator6.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem34
        '
        Me.MenuItem34.Name = StringTable.GetString(2089398633)
        Me.MenuItem34.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem34.Text = StringTable.GetString(2089398595)
        '
        'MenuItem35
        '
        Me.MenuItem35.Name = StringTable.GetString(2089398675)
        Me.MenuItem35.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem35.Text = StringTable.GetString(2089398770)
        '
        'Separator9
        '
        Me.Separator9.Name = StringTable.GetString(2089398727)
        Me.Separator9.Size = New System.Drawing.Size(312, 6)
        '
        'MenuItem29
        '
        Me.MenuItem29.Name = StringTable.GetString(2089417031)
        Me.MenuItem29.Size = New System.Drawing.Size(315, 22)
        Me.MenuItem29.Text = StringTable.GetString(2089384086)
        '
        'GetProjectsListView
        '
        Me.GetProjectsListView.AllowDrop = True
        Me.GetProjectsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetProjectsListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetProjectsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.GetColumnHeader5, Me.GetFileNameColumn, Me.GetColumnHeader01, Me.GetColumnHeader1, Me.GetColumnHeader2, Me.GetColumnHeader6, Me.GetColumnHeader7, Me.GetColumnHeader3, Me.GetColumnHeader8, Me.GetColumnHeader9, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.GetProjectsListView.ContextMenuStrip = Me.GetContextMenu01
        Me.GetProjectsListView.EvenColor = System.Drawing.Color.GhostWhite
        Me.GetProjectsListView.FullRowSelect = True
        Me.GetProjectsListView.GridLines = True
        Me.GetProjectsListView.HideSelection = False
        Me.GetProjectsListView.Location = New System.Drawing.Point(0, 65)
        Me.GetProjectsListView.Name = StringTable.GetString(2089385017)
        Me.GetProjectsListView.OddColor = System.Drawing.Color.White
        Me.GetProjectsListView.Size = New System.Drawing.Size(1108, 431)
        Me.GetProjectsListView.SmallImageList = Me.GetLinksImageList
        Me.GetProjectsListView.TabIndex = 95
        Me.GetProjectsListView.Tag = "pendingbookmarks"
        Me.GetProjectsListView.UseCompatibleStateImageBehavior = False
        Me.GetProjectsListView.View = System.Windows.Forms.View.Details
        '
        'GetColumnHeader5
        '
        Me.GetColumnHeader5.Text = "FileName (.VBSorce)"
        Me.GetColumnHeader5.Width = 129
        '
        'GetFileNameColumn
        '
        Me.GetFileNameColumn.Text = "Solution"
        Me.GetFileNameColumn.Width = 245
        '
        'GetColumnHeader01
        '
        Me.GetColumnHeader01.Text = "State"
        Me.GetColumnHeader01.Width = 67
        '
        'GetColumnHeader1
        '
        Me.GetColumnHeader1.Text = "Date Modifed"
        Me.GetColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader1.Width = 67
        '
        'GetColumnHeader2
        '
        Me.GetColumnHeader2.Text = "Pending"
        Me.GetColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader2.Width = 62
        '
        'GetColumnHeader6
        '
        Me.GetColumnHeader6.Text = "Pending Bookmarks"
        Me.GetColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader6.Width = 66
        '
        'GetColumnHeader7
        '
        Me.GetColumnHeader7.Text = "Where"
        Me.GetColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader7.Width = 48
        '
        'GetColumnHeader3
        '
        Me.GetColumnHeader3.Text = "Location (Source)"
        Me.GetColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader3.Width = 107
        '
        'GetColumnHeader8
        '
        Me.GetColumnHeader8.Text = "Location (Output)"
        Me.GetColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetColumnHeader8.Width = 93
        '
        'GetColumnHeader9
        '
        Me.GetColumnHeader9.Text = "Kind Of File Joined"
        Me.GetColumnHeader9.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Conversion Description"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Console Output"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "View"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 125
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = StringTable.GetString(2089399003)
        Me.ColumnHeader4.Width = 127
        '
        'GetOpenProjectMenuItem
        '
        Me.GetOpenProjectMenuItem.Name = StringTable.GetString(2089398988)
        Me.GetOpenProjectMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.GetOpenProjectMenuItem.Text = StringTable.GetString(2089399076)
        '
        'frmMultipleProjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1108, 525)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GetMenuStrip1)
        Me.Controls.Add(Me.GetProjectsListView)
        Me.Controls.Add(Me.GetStatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMultipleProjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.GetString(2089416232)
        CType(Me.GetStatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetStatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetContextMenu01.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GetMenuStrip1.ResumeLayout(False)
        Me.GetMenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Assigning a new object to any WithEvents field here moves every Handles-clause handler from
    ''' the old object to the new one. This list holds 39 images keyed 0 to 38, and only key 29 has
    ''' a name ("blank.ico"). An icon chosen by position shifts if an image is inserted ahead of it.
    ''' </summary>
    Friend WithEvents GetLinksImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Every field in this file stays Nothing until the form is first activated.
    ''' InitializeComponent handles the Activated event and returns at once once GetProjectsListView
    ''' is set, so the controls are built on the first activation only, and later activations leave
    ''' them untouched. Code that runs before that first activation finds Nothing in all of these
    ''' fields.
    ''' </summary>
    Friend WithEvents GetStatusBar1 As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Panel 1 sizes itself to its text, while panel 2 is set to Spring and takes whatever width of
    ''' the 1108-pixel bar is left.
    ''' </summary>
    Friend WithEvents GetStatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Its starting Width of 994 is only a seed, because Spring recomputes it from the space panel
    ''' 1 leaves on the bar. No text is set here, so it starts empty.
    ''' </summary>
    Friend WithEvents GetStatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Holds 48 images keyed 0 to 47, all with an empty key name, so an image can be picked from it
    ''' by index only. This method attaches it to no control, and the list view takes its icons from
    ''' GetLinksImageList.
    ''' </summary>
    Friend WithEvents GetMainImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' These twelve classic MenuItem objects, through GetMenuItem122, get only Index and Text here
    ''' and are placed in no menu, each with Index -1. GetMenuItem8, GetMenuItem9, GetMenuItem4 and
    ''' GetMenuItem6 share one string id for their text.
    ''' </summary>
    Friend WithEvents GetMenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The only classic item here with ShowShortcut turned off.
    ''' </summary>
    Friend WithEvents StandaloneMenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents StandaloneMenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem102 As System.Windows.Forms.MenuItem
    Friend WithEvents StandaloneMenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents GetMenuItem122 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Holds 18 items. Its layout is suspended before they are configured and resumed at the end
    ''' without an immediate layout pass, so the sizes set in between apply together.
    ''' </summary>
    Friend WithEvents GetContextMenu01 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The context menu mirrors the second main-menu drop-down, GetToolStripMenuItem6, item for
    ''' item. The pairs are GetMenuItem25/GetMenuItem04, ContextMenuItem03/GetMenuItem06,
    ''' GetMenuItem26/GetMenuItem05, GetMenuItem32/GetMenuItem30, GetMenuItem33/GetMenuItem31,
    ''' MenuItem1/GetMenuItem34, GetMenuItem29/GetMenuItem08 and MenuItem32/MenuItem33. A change to
    ''' text or image belongs in both. MenuItem10 has six sub-items, while its counterpart MenuItem5
    ''' has only the first four.
    ''' </summary>
    Friend WithEvents GetMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators in this menu are 262 pixels wide, three less than the 265 of its items, and the
    ''' same 262/265 pairing recurs under GetToolStripMenuItem6.
    ''' </summary>
    Friend WithEvents GetSeparator08 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuItem03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator09 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' MenuItem11 to MenuItem30 form MenuItem10's sub-menu, each 98 pixels wide. The first four
    ''' reuse the text string ids of MenuItem6 to MenuItem9, so they read alike, while MenuItem27
    ''' and MenuItem30 have no counterpart under MenuItem5.
    ''' </summary>
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MenuItem15, MenuItem17 and GetMenuItem28 sit only in the context menu, between MenuItem10
    ''' and Separator2. At that point the main-menu drop-down has GetMenuItem07 instead.
    ''' </summary>
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Delete key is bound here with an empty display string, so the key acts while no shortcut
    ''' text shows in the menu.
    ''' </summary>
    Friend WithEvents GetMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its image, GetResourceImage05, is also the one on the hidden toolbar button Button2, whose
    ''' text differs.
    ''' </summary>
    Friend WithEvents GetMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' No property is set on this dialog here, so it keeps the framework defaults unless code sets
    ''' them before showing it.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' GetOpenFileDialog1 and OpenFileDialog2 each have their own DefaultExt and Filter string ids,
    ''' distinct from the pair shared by GetSaveFileDialog1 and GetOpenFileDialog.
    ''' </summary>
    Friend WithEvents GetOpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' GetSaveFileDialog1 and GetOpenFileDialog share one default extension and one filter, and
    ''' only their titles differ.
    ''' </summary>
    Friend WithEvents GetSaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GetOpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Nine items, each 35 pixels high with its image above its text, fit the strip's 38-pixel
    ''' height. The strip sits at y 24, directly under the menu strip, and its layout is resumed
    ''' with a forced PerformLayout once setup ends.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Its drop-down holds four items, and the second, ToolStripMenuItem2, is built in this method
    ''' along with the others.
    ''' </summary>
    Friend WithEvents GetToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its text matches GetMenuItem02 in the first main-menu drop-down. GetToolStripButton2's text
    ''' likewise matches GetMenuItem29 and GetMenuItem08.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetToolStripButton2 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This button starts hidden but keeps its toolbar slot between GetToolStripButton2 and
    ''' GetToolStripButton3.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetToolStripButton3 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' GetToolStripButton5 and GetToolStripButton4 repeat the text of the Add VBP File and Backup
    ''' menu items, but they load their images from the form's resource file rather than
    ''' ImageResources.
    ''' </summary>
    Friend WithEvents GetToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetToolStripButton4 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Every toolbar button sets Magenta as its transparent color. Only Button2 takes its image
    ''' from ImageResources, and the rest load theirs from the form's resource file.
    ''' </summary>
    Friend WithEvents GetButton01 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The controls stack top to bottom: menu strip from 0 to 24, toolbar from 24 to 62, list from
    ''' 65 to 496, and status bar from 502 to 525. The status bar's bottom edge matches the client
    ''' height of 525.
    ''' </summary>
    Friend WithEvents GetMenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Its drop-down has 20 entries. Separator4, MenuItem20 and MenuItem16 start hidden, so the
    ''' visible menu runs straight from MenuItem01 to Separator13, and showing all three brings back
    ''' the separator and both items in that spot.
    ''' </summary>
    Friend WithEvents GetToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators in this drop-down are 328 pixels wide, against 331 for its items.
    ''' </summary>
    Friend WithEvents GetToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item has the same text as GetToolStripMenuItem1 in the toolbar's drop-down button.
    ''' </summary>
    Friend WithEvents GetToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item appears only in the second main-menu drop-down, and it loads its image from the
    ''' resource file, unlike the neighbours that use ImageResources.
    ''' </summary>
    Friend WithEvents GetMenuItem07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The third top-level menu, which opens a single item, MenuItem24.
    ''' </summary>
    Friend WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The fourth top-level menu has 21 entries, split by four separators into five groups.
    ''' GetMenuItem11, GetMenuItem12 and GetMenuItem24 share one image, GetResourceImage08.
    ''' </summary>
    Friend WithEvents GetToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator07 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The fifth top-level menu has four items. MenuItem3 shows the same image, GetResourceImage04,
    ''' as the context menu's GetMenuItem28.
    ''' </summary>
    Friend WithEvents GetToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The last top-level menu has 12 entries: two items, a separator, three items, a separator,
    ''' three items ending with GetOpenProjectMenuItem, a separator and MenuItem29. None of them has
    ''' an image.
    ''' </summary>
    Friend WithEvents MenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Constructed with the form's component container, like both image lists and the context menu,
    ''' but nothing in this method links it to a control.
    ''' </summary>
    Friend WithEvents CSharpSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    ''' <summary>
    ''' The list has 14 columns in the order given to Columns.AddRange, and a row's sub-item index
    ''' follows that order. The header held in GetFileNameColumn reads "Solution" and sits at index
    ''' 1, after the file-name column at index 0. The list is anchored on all four sides so it grows
    ''' with the form. It takes its small icons from GetLinksImageList and its right-click menu from
    ''' GetContextMenu01.
    ''' </summary>
    Friend WithEvents GetProjectsListView As ReportListView.ReportListView
    ''' <summary>
    ''' Column index 0, filled by a row's own Text, while sub-items 1 onward fill the columns after
    ''' it.
    ''' </summary>
    Friend WithEvents GetColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetFileNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader01 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Columns from here at index 3 through GetColumnHeader8 at index 8 are right-aligned, as is
    ''' ColumnHeader3, and the others keep the default left alignment.
    ''' </summary>
    Friend WithEvents GetColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GetColumnHeader8 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Width 0 hides this column and the next two, ColumnHeader1 and ColumnHeader2. They stay in
    ''' the column set, so positions 9 to 11 stay taken, and removing them would move every later
    ''' column down.
    ''' </summary>
    Friend WithEvents GetColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Index 12, the only right-aligned column after the three hidden ones.
    ''' </summary>
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Index 13, the last column. Its header is the only one whose text comes from StringTable
    ''' rather than a literal.
    ''' </summary>
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' This item is declared last, but MenuItem21's AddRange places it after MenuItem35 and before
    ''' Separator9. Menu order comes from that array, not from this list.
    ''' </summary>
    Friend WithEvents GetOpenProjectMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
