Partial Class frmConvertingMultipleProjects
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertingMultipleProjects))
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me._components)
        Me.TrialLimitPanel = New System.Windows.Forms.Panel()
        Me.lnkShowLog = New System.Windows.Forms.LinkLabel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.CompilerErrorsPanel = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblCsSource = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.StatusProgressBar = New System.Windows.Forms.ProgressBar()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ProjectNoLabel = New System.Windows.Forms.Label()
        Me.lblVbTarget = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusPanel = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.TimePanel = New System.Windows.Forms.StatusBarPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ConvertingPanel = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.EstimatedTimeLeftLabel = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NoCompilerErrorsPanel = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNoErrorsInfo = New System.Windows.Forms.Label()
        Me.lblStartHint = New System.Windows.Forms.Label()
        Me.lblProjectConversionsNum = New System.Windows.Forms.Label()
        Me.ProjectsSuccessfulLabel = New System.Windows.Forms.Label()
        Me.ProjectsWithErrorsLabel = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblErrorsHint = New System.Windows.Forms.Label()
        Me.ProjectsExceedingTrialPromptLabel = New System.Windows.Forms.Label()
        Me.ProjectsExceedingTrialLimitLabel = New System.Windows.Forms.Label()
        Me.lblErrorsDesc = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblConvertedDesc = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblOutputFilenameNum = New System.Windows.Forms.Label()
        Me.lblOutputFilename = New System.Windows.Forms.Label()
        Me.lblOutputFolderNum = New System.Windows.Forms.Label()
        Me.lblOutputFolder = New System.Windows.Forms.Label()
        Me.lblOutputHeading = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lbCsNamespacesChoiceDesc = New System.Windows.Forms.Label()
        Me.cmbCSChoiceDesc19 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lvSolutionProjects = New System.Windows.Forms.ListView()
        Me.ColheadCSOutTarget = New System.Windows.Forms.ColumnHeader()
        Me.ColheadVBPath = New System.Windows.Forms.ColumnHeader()
        Me.ColheadStatus = New System.Windows.Forms.ColumnHeader()
        Me.ColheadSourceVbProj = New System.Windows.Forms.ColumnHeader()
        Me.aNameContext = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CSDestName = New System.Windows.Forms.ToolStripMenuItem()
        Me.lnkCopy2clipboard = New System.Windows.Forms.LinkLabel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lnkViewOutputFolder = New System.Windows.Forms.LinkLabel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblConvertedNum = New System.Windows.Forms.Label()
        Me.lblErrorsNum = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSpacer1 = New System.Windows.Forms.Label()
        Me.lblSpacer2 = New System.Windows.Forms.Label()
        Me.lblSpacer3 = New System.Windows.Forms.Label()
        Me.lblSpacer4 = New System.Windows.Forms.Label()
        Me.btnAddToEditors = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lnkOpenAllCsOutput = New System.Windows.Forms.LinkLabel()
        Me.lnkLogText = New System.Windows.Forms.LinkLabel()
        Me.TrialLimitPanel.SuspendLayout()
        Me.CompilerErrorsPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.StatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConvertingPanel.SuspendLayout()
        Me.NoCompilerErrorsPanel.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.aNameContext.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'TrialLimitPanel
        '
        Me.TrialLimitPanel.BackColor = System.Drawing.Color.MistyRose
        Me.TrialLimitPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrialLimitPanel.Controls.Add(Me.lnkShowLog)
        Me.TrialLimitPanel.Controls.Add(Me.Label28)
        Me.TrialLimitPanel.Controls.Add(Me.Label34)
        Me.TrialLimitPanel.Controls.Add(Me.Label35)
        Me.TrialLimitPanel.Controls.Add(Me.Label37)
        Me.TrialLimitPanel.Location = New System.Drawing.Point(605, 243)
        Me.TrialLimitPanel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.TrialLimitPanel.Name = "Panel1"
        Me.TrialLimitPanel.Size = New System.Drawing.Size(159, 210)
        Me.TrialLimitPanel.TabIndex = 73
        Me.TrialLimitPanel.Visible = False
        '
        'lnkShowLog
        '
        Me.lnkShowLog.AutoSize = True
        Me.lnkShowLog.Location = New System.Drawing.Point(8, 119)
        Me.lnkShowLog.Name = "lnkShowLog"
        Me.lnkShowLog.Size = New System.Drawing.Size(50, 13)
        Me.lnkShowLog.TabIndex = 6
        Me.lnkShowLog.TabStop = True
        Me.lnkShowLog.Text = "Show Log"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 70)
        Me.Label28.Name = "Label10"
        Me.Label28.Size = New System.Drawing.Size(136, 48)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "  To View/Edit and save the results when the conversion is finished, click the Ad" & _
            "d Outputs to IDE button."
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(8, 184)
        Me.Label34.Name = "Label6"
        Me.Label34.Size = New System.Drawing.Size(112, 16)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "info box"
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label35.Location = New System.Drawing.Point(8, 168)
        Me.Label35.Name = "lblDescription"
        Me.Label35.Size = New System.Drawing.Size(112, 24)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Message"
        '
        'Label37
        '
        Me.Label37.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label37.Location = New System.Drawing.Point(8, 8)
        Me.Label37.Name = "Label1"
        Me.Label37.Size = New System.Drawing.Size(144, 64)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "The cs files are ready.  If the cs should not be overwritten then change its loc" & _
            "ation.  Then tab to insert the new locations"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        '
        'CompilerErrorsPanel
        '
        Me.CompilerErrorsPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.CompilerErrorsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CompilerErrorsPanel.Controls.Add(Me.Label22)
        Me.CompilerErrorsPanel.Controls.Add(Me.Label23)
        Me.CompilerErrorsPanel.Controls.Add(Me.lblCsSource)
        Me.CompilerErrorsPanel.Location = New System.Drawing.Point(845, 165)
        Me.CompilerErrorsPanel.Name = "Panel2"
        Me.CompilerErrorsPanel.Size = New System.Drawing.Size(159, 263)
        Me.CompilerErrorsPanel.TabIndex = 72
        Me.CompilerErrorsPanel.Visible = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(13, 239)
        Me.Label22.Name = "Label13"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "info box"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.Location = New System.Drawing.Point(13, 223)
        Me.Label23.Name = "Label2"
        Me.Label23.Size = New System.Drawing.Size(112, 24)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Message"
        '
        'lblCsSource
        '
        Me.lblCsSource.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblCsSource.Location = New System.Drawing.Point(8, 8)
        Me.lblCsSource.Name = "lblCsSource"
        Me.lblCsSource.Size = New System.Drawing.Size(144, 207)
        Me.lblCsSource.TabIndex = 0
        Me.lblCsSource.Text = resources.GetString("lblCsSource.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label8"
        Me.Label5.Size = New System.Drawing.Size(194, 13)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Start the conversion of all the selected projects"
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.Location = New System.Drawing.Point(164, 282)
        Me.StatusProgressBar.Name = "ProgressBar1"
        Me.StatusProgressBar.Size = New System.Drawing.Size(281, 19)
        Me.StatusProgressBar.TabIndex = 59
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.FlowLayoutPanel1)
        Me.HeaderPanel.Controls.Add(Me.ProjectNoLabel)
        Me.HeaderPanel.Controls.Add(Me.lblVbTarget)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.HeaderPanel.Name = "Panel5"
        Me.HeaderPanel.Size = New System.Drawing.Size(457, 42)
        Me.HeaderPanel.TabIndex = 57
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.LinkLabel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.LinkLabel1)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(311, 10)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(133, 18)
        Me.FlowLayoutPanel1.TabIndex = 102
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(3, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(36, 13)
        Me.LinkLabel3.TabIndex = 100
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "General"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(45, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 101
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Instructions"
        '
        'ProjectNoLabel
        '
        Me.ProjectNoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectNoLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectNoLabel.Location = New System.Drawing.Point(77, 7)
        Me.ProjectNoLabel.Name = "Label11"
        Me.ProjectNoLabel.Size = New System.Drawing.Size(106, 24)
        Me.ProjectNoLabel.TabIndex = 1
        Me.ProjectNoLabel.Text = "Conversion Step"
        Me.ProjectNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVbTarget
        '
        Me.lblVbTarget.BackColor = System.Drawing.Color.White
        Me.lblVbTarget.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVbTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVbTarget.ImageList = Me.ImageList1
        Me.lblVbTarget.Location = New System.Drawing.Point(3, 10)
        Me.lblVbTarget.Name = "lblVbTarget"
        Me.lblVbTarget.Size = New System.Drawing.Size(240, 18)
        Me.lblVbTarget.TabIndex = 0
        Me.lblVbTarget.Text = "   Setting Options for Result Projects: cs 1.1"
        Me.lblVbTarget.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 481)
        Me.StatusBar.Name = "StatusBar1"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusPanel, Me.StatusBarPanel2, Me.TimePanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(457, 23)
        Me.StatusBar.TabIndex = 60
        Me.StatusBar.Text = "StatusBar1"
        '
        'StatusPanel
        '
        Me.StatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusPanel.Name = "StatusBarPanel1"
        Me.StatusPanel.Width = 10
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 366
        '
        'TimePanel
        '
        Me.TimePanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.TimePanel.Icon = CType(resources.GetObject("StatusBarPanel3.Icon"), System.Drawing.Icon)
        Me.TimePanel.Name = "StatusBarPanel3"
        Me.TimePanel.Text = "StatusBarPanel3"
        Me.TimePanel.Width = 64
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 81)
        Me.Label6.Name = "Label3"
        Me.Label6.Size = New System.Drawing.Size(249, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Project Conversions"
        '
        'ConvertingPanel
        '
        Me.ConvertingPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.ConvertingPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConvertingPanel.Controls.Add(Me.LinkLabel2)
        Me.ConvertingPanel.Controls.Add(Me.EstimatedTimeLeftLabel)
        Me.ConvertingPanel.Controls.Add(Me.Label9)
        Me.ConvertingPanel.Controls.Add(Me.Label4)
        Me.ConvertingPanel.Controls.Add(Me.Label3)
        Me.ConvertingPanel.Controls.Add(Me.Label21)
        Me.ConvertingPanel.Location = New System.Drawing.Point(0, 41)
        Me.ConvertingPanel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ConvertingPanel.Name = "Panel4"
        Me.ConvertingPanel.Size = New System.Drawing.Size(160, 297)
        Me.ConvertingPanel.TabIndex = 58
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(8, 111)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(82, 13)
        Me.LinkLabel2.TabIndex = 93
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Project Options"
        '
        'EstimatedTimeLeftLabel
        '
        Me.EstimatedTimeLeftLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EstimatedTimeLeftLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EstimatedTimeLeftLabel.Location = New System.Drawing.Point(40, 254)
        Me.EstimatedTimeLeftLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.EstimatedTimeLeftLabel.Name = "Label20"
        Me.EstimatedTimeLeftLabel.Size = New System.Drawing.Size(112, 39)
        Me.EstimatedTimeLeftLabel.TabIndex = 4
        Me.EstimatedTimeLeftLabel.Text = "  Click the + and - to change the number of alternatives for each heading"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(40, 237)
        Me.Label9.Name = "Label18"
        Me.Label9.Size = New System.Drawing.Size(112, 24)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Message"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Image = CType(resources.GetObject("Label23.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(8, 233)
        Me.Label4.Name = "Label23"
        Me.Label4.Size = New System.Drawing.Size(24, 24)
        Me.Label4.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label22"
        Me.Label3.Size = New System.Drawing.Size(144, 100)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "The selected projects are converted one after the other."
        '
        'Label21
        '
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 32)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "The Options are decisions made by the VB.Net team while doing the conversion from" & _
            " VB6 to VB.Net. Each choice is preselected with the Team's preferred alternative" & _
            "."
        '
        'NoCompilerErrorsPanel
        '
        Me.NoCompilerErrorsPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.NoCompilerErrorsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoCompilerErrorsPanel.Controls.Add(Me.Label7)
        Me.NoCompilerErrorsPanel.Controls.Add(Me.Label8)
        Me.NoCompilerErrorsPanel.Controls.Add(Me.lblNoErrorsInfo)
        Me.NoCompilerErrorsPanel.Location = New System.Drawing.Point(254, 501)
        Me.NoCompilerErrorsPanel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.NoCompilerErrorsPanel.Name = "Panel6"
        Me.NoCompilerErrorsPanel.Size = New System.Drawing.Size(201, 221)
        Me.NoCompilerErrorsPanel.TabIndex = 71
        Me.NoCompilerErrorsPanel.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(10, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "info box"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(10, 174)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 24)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Message"
        '
        'lblNoErrorsInfo
        '
        Me.lblNoErrorsInfo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblNoErrorsInfo.Location = New System.Drawing.Point(8, 8)
        Me.lblNoErrorsInfo.Name = "lblNoErrorsInfo"
        Me.lblNoErrorsInfo.Size = New System.Drawing.Size(144, 143)
        Me.lblNoErrorsInfo.TabIndex = 0
        Me.lblNoErrorsInfo.Text = "No compiler errors were found in the converted projects."
        '
        'lblStartHint
        '
        Me.lblStartHint.AutoSize = True
        Me.lblStartHint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartHint.Location = New System.Drawing.Point(3, 16)
        Me.lblStartHint.Name = "lblStartHint"
        Me.lblStartHint.Size = New System.Drawing.Size(129, 13)
        Me.lblStartHint.TabIndex = 70
        Me.lblStartHint.Text = "Conversion in progress"
        '
        'lblProjectConversionsNum
        '
        Me.lblProjectConversionsNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProjectConversionsNum.AutoSize = True
        Me.lblProjectConversionsNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProjectConversionsNum.Location = New System.Drawing.Point(258, 81)
        Me.lblProjectConversionsNum.Name = "lblProjectConversionsNum"
        Me.lblProjectConversionsNum.Size = New System.Drawing.Size(13, 13)
        Me.lblProjectConversionsNum.TabIndex = 64
        Me.lblProjectConversionsNum.Text = "0"
        Me.lblProjectConversionsNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProjectsSuccessfulLabel
        '
        Me.ProjectsSuccessfulLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectsSuccessfulLabel.AutoSize = True
        Me.ProjectsSuccessfulLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProjectsSuccessfulLabel.Location = New System.Drawing.Point(258, 0)
        Me.ProjectsSuccessfulLabel.Name = "ProjectsSuccessfulLabel"
        Me.ProjectsSuccessfulLabel.Size = New System.Drawing.Size(13, 13)
        Me.ProjectsSuccessfulLabel.TabIndex = 74
        Me.ProjectsSuccessfulLabel.Text = "0"
        Me.ProjectsSuccessfulLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProjectsWithErrorsLabel
        '
        Me.ProjectsWithErrorsLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectsWithErrorsLabel.AutoSize = True
        Me.ProjectsWithErrorsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProjectsWithErrorsLabel.Location = New System.Drawing.Point(258, 42)
        Me.ProjectsWithErrorsLabel.Name = "ProjectsWithErrorsLabel"
        Me.ProjectsWithErrorsLabel.Size = New System.Drawing.Size(13, 13)
        Me.ProjectsWithErrorsLabel.TabIndex = 76
        Me.ProjectsWithErrorsLabel.Text = "0"
        Me.ProjectsWithErrorsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 42)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(186, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Projects converted with errors"
        '
        'lblErrorsHint
        '
        Me.lblErrorsHint.AutoSize = True
        Me.lblErrorsHint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorsHint.Location = New System.Drawing.Point(3, 55)
        Me.lblErrorsHint.Name = "lblErrorsHint"
        Me.lblErrorsHint.Size = New System.Drawing.Size(159, 13)
        Me.lblErrorsHint.TabIndex = 77
        Me.lblErrorsHint.Text = "See the log for details"
        '
        'ProjectsExceedingTrialPromptLabel
        '
        Me.ProjectsExceedingTrialPromptLabel.AutoSize = True
        Me.ProjectsExceedingTrialPromptLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectsExceedingTrialPromptLabel.Location = New System.Drawing.Point(3, 120)
        Me.ProjectsExceedingTrialPromptLabel.Name = "ProjectsExceedingTrialPromptLabel"
        Me.ProjectsExceedingTrialPromptLabel.Size = New System.Drawing.Size(207, 13)
        Me.ProjectsExceedingTrialPromptLabel.TabIndex = 79
        Me.ProjectsExceedingTrialPromptLabel.Text = "Projects exceeding the trial limit"
        '
        'ProjectsExceedingTrialLimitLabel
        '
        Me.ProjectsExceedingTrialLimitLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectsExceedingTrialLimitLabel.AutoSize = True
        Me.ProjectsExceedingTrialLimitLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProjectsExceedingTrialLimitLabel.Location = New System.Drawing.Point(258, 120)
        Me.ProjectsExceedingTrialLimitLabel.Name = "lblCsNamespacesDesc"
        Me.ProjectsExceedingTrialLimitLabel.Size = New System.Drawing.Size(13, 13)
        Me.ProjectsExceedingTrialLimitLabel.TabIndex = 80
        Me.ProjectsExceedingTrialLimitLabel.Text = "0"
        Me.ProjectsExceedingTrialLimitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblErrorsDesc
        '
        Me.lblErrorsDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorsDesc.AutoSize = True
        Me.lblErrorsDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblErrorsDesc.Location = New System.Drawing.Point(258, 211)
        Me.lblErrorsDesc.Name = "lblErrorsDesc"
        Me.lblErrorsDesc.Size = New System.Drawing.Size(13, 13)
        Me.lblErrorsDesc.TabIndex = 90
        Me.lblErrorsDesc.Text = "0"
        Me.lblErrorsDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(15, 211)
        Me.Label42.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(151, 13)
        Me.Label42.TabIndex = 89
        Me.Label42.Text = "for easy access to converted files"
        '
        'lblConvertedDesc
        '
        Me.lblConvertedDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConvertedDesc.AutoSize = True
        Me.lblConvertedDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblConvertedDesc.Location = New System.Drawing.Point(258, 198)
        Me.lblConvertedDesc.Name = "lblConvertedDesc"
        Me.lblConvertedDesc.Size = New System.Drawing.Size(13, 13)
        Me.lblConvertedDesc.TabIndex = 88
        Me.lblConvertedDesc.Text = "0"
        Me.lblConvertedDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(15, 198)
        Me.Label40.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(95, 13)
        Me.Label40.TabIndex = 87
        Me.Label40.Text = "directory (project)"
        '
        'lblOutputFilenameNum
        '
        Me.lblOutputFilenameNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutputFilenameNum.AutoSize = True
        Me.lblOutputFilenameNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOutputFilenameNum.Location = New System.Drawing.Point(258, 185)
        Me.lblOutputFilenameNum.Name = "lblOutputFilenameNum"
        Me.lblOutputFilenameNum.Size = New System.Drawing.Size(13, 13)
        Me.lblOutputFilenameNum.TabIndex = 86
        Me.lblOutputFilenameNum.Text = "0"
        Me.lblOutputFilenameNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutputFilename
        '
        Me.lblOutputFilename.AutoSize = True
        Me.lblOutputFilename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFilename.Location = New System.Drawing.Point(15, 185)
        Me.lblOutputFilename.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblOutputFilename.Name = "lblOutputFilename"
        Me.lblOutputFilename.Size = New System.Drawing.Size(84, 13)
        Me.lblOutputFilename.TabIndex = 85
        Me.lblOutputFilename.Text = "output project"
        '
        'lblOutputFolderNum
        '
        Me.lblOutputFolderNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutputFolderNum.AutoSize = True
        Me.lblOutputFolderNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOutputFolderNum.Location = New System.Drawing.Point(258, 172)
        Me.lblOutputFolderNum.Name = "lblOutputFolderNum"
        Me.lblOutputFolderNum.Size = New System.Drawing.Size(13, 13)
        Me.lblOutputFolderNum.TabIndex = 84
        Me.lblOutputFolderNum.Text = "0"
        Me.lblOutputFolderNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutputFolder
        '
        Me.lblOutputFolder.AutoSize = True
        Me.lblOutputFolder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFolder.Location = New System.Drawing.Point(15, 172)
        Me.lblOutputFolder.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblOutputFolder.Name = "lblOutputFolder"
        Me.lblOutputFolder.Size = New System.Drawing.Size(104, 13)
        Me.lblOutputFolder.TabIndex = 83
        Me.lblOutputFolder.Text = "output folder path"
        '
        'lblOutputHeading
        '
        Me.lblOutputHeading.AutoSize = True
        Me.lblOutputHeading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputHeading.Location = New System.Drawing.Point(3, 159)
        Me.lblOutputHeading.Name = "lblOutputHeading"
        Me.lblOutputHeading.Size = New System.Drawing.Size(89, 13)
        Me.lblOutputHeading.TabIndex = 82
        Me.lblOutputHeading.Text = "Output"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.lbCsNamespacesChoiceDesc)
        Me.Panel3.Controls.Add(Me.cmbCSChoiceDesc19)
        Me.Panel3.Location = New System.Drawing.Point(549, 79)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(233, 119)
        Me.Panel3.TabIndex = 92
        Me.Panel3.Visible = False
        '
        'Label36
        '
        Me.Label36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(10, 87)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 16)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "info box"
        '
        'lbCsNamespacesChoiceDesc
        '
        Me.lbCsNamespacesChoiceDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbCsNamespacesChoiceDesc.Location = New System.Drawing.Point(10, 72)
        Me.lbCsNamespacesChoiceDesc.Name = "lbCsNamespacesChoiceDesc"
        Me.lbCsNamespacesChoiceDesc.Size = New System.Drawing.Size(112, 24)
        Me.lbCsNamespacesChoiceDesc.TabIndex = 3
        Me.lbCsNamespacesChoiceDesc.Text = "Message"
        '
        'cmbCSChoiceDesc19
        '
        Me.cmbCSChoiceDesc19.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmbCSChoiceDesc19.Location = New System.Drawing.Point(8, 8)
        Me.cmbCSChoiceDesc19.Name = "cmbCSChoiceDesc19"
        Me.cmbCSChoiceDesc19.Size = New System.Drawing.Size(144, 80)
        Me.cmbCSChoiceDesc19.TabIndex = 0
        Me.cmbCSChoiceDesc19.Text = "Your selection of using the VB.Net case sensitive option filles the selection sca" & _
            "le with defaults. "
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(92, 3)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(38, 18)
        Me.NumericUpDown1.TabIndex = 93
        Me.NumericUpDown1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 5)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 12)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "Show Reports"
        '
        'lvSolutionProjects
        '
        Me.lvSolutionProjects.BackColor = System.Drawing.SystemColors.Window
        Me.lvSolutionProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColheadCSOutTarget, Me.ColheadVBPath, Me.ColheadStatus, Me.ColheadSourceVbProj})
        Me.lvSolutionProjects.ContextMenuStrip = Me.aNameContext
        Me.lvSolutionProjects.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvSolutionProjects.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lvSolutionProjects.FullRowSelect = True
        Me.lvSolutionProjects.GridLines = True
        Me.lvSolutionProjects.Location = New System.Drawing.Point(5, 372)
        Me.lvSolutionProjects.Name = "lvSolutionProjects"
        Me.lvSolutionProjects.Scrollable = False
        Me.lvSolutionProjects.Size = New System.Drawing.Size(440, 103)
        Me.lvSolutionProjects.TabIndex = 95
        Me.lvSolutionProjects.UseCompatibleStateImageBehavior = False
        Me.lvSolutionProjects.View = System.Windows.Forms.View.Details
        '
        'ColheadCSOutTarget
        '
        Me.ColheadCSOutTarget.Text = "Status/Color"
        Me.ColheadCSOutTarget.Width = 59
        '
        'ColheadVBPath
        '
        Me.ColheadVBPath.Text = "Source Path\Project"
        Me.ColheadVBPath.Width = 273
        '
        'ColheadStatus
        '
        Me.ColheadStatus.Text = "Flags"
        Me.ColheadStatus.Width = 47
        '
        'ColheadSourceVbProj
        '
        Me.ColheadSourceVbProj.Text = "Result"
        Me.ColheadSourceVbProj.Width = 70
        '
        'aNameContext
        '
        Me.aNameContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CSDestName})
        Me.aNameContext.Name = "aNameContext"
        Me.aNameContext.Size = New System.Drawing.Size(134, 26)
        '
        'CSDestName
        '
        Me.CSDestName.Name = "CSDestName"
        Me.CSDestName.Size = New System.Drawing.Size(133, 22)
        Me.CSDestName.Text = "(CS Namespace)"
        '
        'lnkCopy2clipboard
        '
        Me.lnkCopy2clipboard.AutoSize = True
        Me.lnkCopy2clipboard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCopy2clipboard.Location = New System.Drawing.Point(3, 133)
        Me.lnkCopy2clipboard.Name = "lnkCopy2clipboard"
        Me.lnkCopy2clipboard.Size = New System.Drawing.Size(173, 13)
        Me.lnkCopy2clipboard.TabIndex = 92
        Me.lnkCopy2clipboard.TabStop = True
        Me.lnkCopy2clipboard.Text = "Copy Message to the Clipboard"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 94)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(173, 13)
        Me.Label29.TabIndex = 91
        Me.Label29.Text = "Error Messages and Warnings"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label14)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lnkViewOutputFolder)
        Me.FlowLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 344)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(250, 26)
        Me.FlowLayoutPanel2.TabIndex = 103
        Me.FlowLayoutPanel2.WrapContents = False
        '
        'lnkViewOutputFolder
        '
        Me.lnkViewOutputFolder.AutoSize = True
        Me.lnkViewOutputFolder.Location = New System.Drawing.Point(136, 5)
        Me.lnkViewOutputFolder.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lnkViewOutputFolder.Name = "lnkViewOutputFolder"
        Me.lnkViewOutputFolder.Size = New System.Drawing.Size(62, 12)
        Me.lnkViewOutputFolder.TabIndex = 102
        Me.lnkViewOutputFolder.TabStop = True
        Me.lnkViewOutputFolder.Text = "View Folder"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.MistyRose
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.lblConvertedNum)
        Me.Panel10.Controls.Add(Me.lblErrorsNum)
        Me.Panel10.Location = New System.Drawing.Point(28, 501)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(156, 171)
        Me.Panel10.TabIndex = 99
        Me.Panel10.Visible = False
        '
        'Label38
        '
        Me.Label38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(10, 140)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(112, 16)
        Me.Label38.TabIndex = 5
        Me.Label38.Text = "info box"
        '
        'lblConvertedNum
        '
        Me.lblConvertedNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblConvertedNum.Location = New System.Drawing.Point(10, 124)
        Me.lblConvertedNum.Name = "lblConvertedNum"
        Me.lblConvertedNum.Size = New System.Drawing.Size(112, 24)
        Me.lblConvertedNum.TabIndex = 3
        Me.lblConvertedNum.Text = "Message"
        '
        'lblErrorsNum
        '
        Me.lblErrorsNum.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblErrorsNum.Location = New System.Drawing.Point(8, 8)
        Me.lblErrorsNum.Name = "lblErrorsNum"
        Me.lblErrorsNum.Size = New System.Drawing.Size(144, 107)
        Me.lblErrorsNum.TabIndex = 0
        Me.lblErrorsNum.Text = "This field will show the total number of errors found as each file goes converts." & _
            ""
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblErrorsDesc, 1, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.lblConvertedDesc, 1, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputFilenameNum, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputFolderNum, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputFilename, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.Label42, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputFolder, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkCopy2clipboard, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputHeading, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.ProjectsSuccessfulLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProjectsExceedingTrialLimitLabel, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label29, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.ProjectsExceedingTrialPromptLabel, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStartHint, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProjectConversionsNum, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpacer1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblErrorsHint, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ProjectsWithErrorsLabel, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpacer2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpacer3, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpacer4, 0, 11)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(161, 45)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.TableLayoutPanel1.RowCount = 17
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(284, 224)
        Me.TableLayoutPanel1.TabIndex = 103
        '
        'lblSpacer1
        '
        Me.lblSpacer1.AutoSize = True
        Me.lblSpacer1.Location = New System.Drawing.Point(3, 29)
        Me.lblSpacer1.Name = "lblSpacer1"
        Me.lblSpacer1.Size = New System.Drawing.Size(10, 13)
        Me.lblSpacer1.TabIndex = 75
        Me.lblSpacer1.Text = " "
        '
        'lblSpacer2
        '
        Me.lblSpacer2.AutoSize = True
        Me.lblSpacer2.Location = New System.Drawing.Point(3, 68)
        Me.lblSpacer2.Name = "lblSpacer2"
        Me.lblSpacer2.Size = New System.Drawing.Size(10, 13)
        Me.lblSpacer2.TabIndex = 78
        Me.lblSpacer2.Text = " "
        '
        'lblSpacer3
        '
        Me.lblSpacer3.AutoSize = True
        Me.lblSpacer3.Location = New System.Drawing.Point(3, 107)
        Me.lblSpacer3.Name = "lblSpacer3"
        Me.lblSpacer3.Size = New System.Drawing.Size(10, 13)
        Me.lblSpacer3.TabIndex = 93
        Me.lblSpacer3.Text = " "
        '
        'lblSpacer4
        '
        Me.lblSpacer4.AutoSize = True
        Me.lblSpacer4.Location = New System.Drawing.Point(3, 146)
        Me.lblSpacer4.Name = "lblSpacer4"
        Me.lblSpacer4.Size = New System.Drawing.Size(10, 13)
        Me.lblSpacer4.TabIndex = 94
        Me.lblSpacer4.Text = " "
        '
        'btnAddToEditors
        '
        Me.btnAddToEditors.AutoSize = True
        Me.btnAddToEditors.Enabled = False
        Me.btnAddToEditors.Location = New System.Drawing.Point(275, 308)
        Me.btnAddToEditors.Margin = New System.Windows.Forms.Padding(110, 3, 3, 3)
        Me.btnAddToEditors.Name = "btnAddToEditors"
        Me.btnAddToEditors.Size = New System.Drawing.Size(75, 27)
        Me.btnAddToEditors.TabIndex = 96
        Me.btnAddToEditors.Text = "Add to Editor(s)"
        Me.btnAddToEditors.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.MistyRose
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Location = New System.Drawing.Point(543, 490)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(159, 210)
        Me.Panel8.TabIndex = 104
        Me.Panel8.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(8, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "info box"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.Location = New System.Drawing.Point(8, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 24)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Message"
        '
        'Label16
        '
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 146)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Some projects could not be converted."
        '
        'lnkOpenAllCsOutput
        '
        Me.lnkOpenAllCsOutput.Location = New System.Drawing.Point(167, 304)
        Me.lnkOpenAllCsOutput.Name = "lnkOpenAllCsOutput"
        Me.lnkOpenAllCsOutput.Size = New System.Drawing.Size(100, 33)
        Me.lnkOpenAllCsOutput.TabIndex = 105
        Me.lnkOpenAllCsOutput.TabStop = True
        Me.lnkOpenAllCsOutput.Text = "for easy access to converted files"
        Me.lnkOpenAllCsOutput.Visible = False
        '
        'lnkLogText
        '
        Me.lnkLogText.Location = New System.Drawing.Point(355, 304)
        Me.lnkLogText.Name = "lnkLogText"
        Me.lnkLogText.Size = New System.Drawing.Size(100, 31)
        Me.lnkLogText.TabIndex = 106
        Me.lnkLogText.TabStop = True
        Me.lnkLogText.Text = "Error Messages and Warnings"
        Me.lnkLogText.Visible = False
        '
        'frmConvertingMultipleProjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(457, 504)
        Me.Controls.Add(Me.lnkLogText)
        Me.Controls.Add(Me.lnkOpenAllCsOutput)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.lvSolutionProjects)
        Me.Controls.Add(Me.ConvertingPanel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.CompilerErrorsPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.StatusProgressBar)
        Me.Controls.Add(Me.btnAddToEditors)
        Me.Controls.Add(Me.TrialLimitPanel)
        Me.Controls.Add(Me.NoCompilerErrorsPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConvertingMultipleProjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Converting"
        Me.TrialLimitPanel.ResumeLayout(False)
        Me.TrialLimitPanel.PerformLayout()
        Me.CompilerErrorsPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.StatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConvertingPanel.ResumeLayout(False)
        Me.ConvertingPanel.PerformLayout()
        Me.NoCompilerErrorsPanel.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.aNameContext.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
