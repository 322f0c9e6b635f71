Partial Class frmConverting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents StatusIconLabel As System.Windows.Forms.Label
    Friend WithEvents MainStatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusTextPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TimeStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FilesCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LinesCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents StatusImageList As System.Windows.Forms.ImageList
    Friend WithEvents ConvertedLinesLabel As System.Windows.Forms.Label
    Friend WithEvents ConvertedPercentLabel As System.Windows.Forms.Label
    Friend WithEvents ConversionProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents TimeLeftLabel As System.Windows.Forms.Label
    Friend WithEvents CompilerErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents lblConversionNotes As System.Windows.Forms.Label
    Friend WithEvents ReviewConversionNotes2Label As System.Windows.Forms.Label
    Friend WithEvents RuntimeBehaviourLabel As System.Windows.Forms.Label
    Friend WithEvents NoErrorsIconLabel As System.Windows.Forms.Label
    Friend WithEvents NoErrorsPanel As System.Windows.Forms.Panel
    Friend WithEvents CompilerErrorsPanel As System.Windows.Forms.Panel
    Friend WithEvents ReviewConversionNotesLabel As System.Windows.Forms.Label
    Friend WithEvents FixCompilerErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents ConvertingPanel As System.Windows.Forms.Panel
    Friend WithEvents TrialLimitPanel As System.Windows.Forms.Panel
    Friend WithEvents TrialLimitLabel As System.Windows.Forms.Label
    Friend WithEvents btnViewResults As System.Windows.Forms.Button
    Friend WithEvents ErrorCountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TargetCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents VbLinesLabel As System.Windows.Forms.Label
    Friend WithEvents CsLinesLabel As System.Windows.Forms.Label
    Friend WithEvents CsLinesInErrorLabel As System.Windows.Forms.Label
    Friend WithEvents PercentAccurateLabel As System.Windows.Forms.Label
    Friend WithEvents PercentAccuratePromptLabel As System.Windows.Forms.Label
    Friend WithEvents ConvertingStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblConvertingProject As System.Windows.Forms.Label
    Friend WithEvents TotalTargetLinesLabel As System.Windows.Forms.Label
    Friend WithEvents TargetLinesInErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectBeingConvertedLabel As System.Windows.Forms.Label
    Friend WithEvents CongratulationsLabel As System.Windows.Forms.Label
    Friend WithEvents TargetCompilerErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents EstimatedLabel As System.Windows.Forms.Label
    Friend WithEvents ConversionLabel As System.Windows.Forms.Label
    Friend WithEvents StopConvertingLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StoppedPanel As System.Windows.Forms.Panel
    Friend WithEvents StoppedMessageLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentStepLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentStepValueLabel As System.Windows.Forms.Label
    Friend WithEvents ProblemsCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProblemsValueLabel As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TrialStatusValueLabel As System.Windows.Forms.Label
    Friend WithEvents ConversionErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ConversionErrorValueLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderImage As System.Windows.Forms.PictureBox
    Friend WithEvents AfterConvertingOptions As System.Windows.Forms.ComboBox
    Friend WithEvents tlpHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StatusFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents StatusTablePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ProgressTablePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ConvertingCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ConvertingColonLabel As System.Windows.Forms.Label
    Friend WithEvents ElapsedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ElapsedColonLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FixCompilerErrors2Label As System.Windows.Forms.Label
    Friend WithEvents PurchaseFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PurchaseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CongratulationsMessageLabel As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConverting))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.tlpHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.HeaderImage = New System.Windows.Forms.PictureBox()
        Me.lblConvertingProject = New System.Windows.Forms.Label()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ConvertingPanel = New System.Windows.Forms.Panel()
        Me.TimeLeftLabel = New System.Windows.Forms.Label()
        Me.StopConvertingLink = New System.Windows.Forms.LinkLabel()
        Me.LinesCaptionLabel = New System.Windows.Forms.Label()
        Me.StatusIconLabel = New System.Windows.Forms.Label()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.ProjectBeingConvertedLabel = New System.Windows.Forms.Label()
        Me.ConversionProgress = New System.Windows.Forms.ProgressBar()
        Me.MainStatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusTextPanel = New System.Windows.Forms.StatusBarPanel()
        Me.ConvertingStatusPanel = New System.Windows.Forms.StatusBarPanel()
        Me.TimeStatusPanel = New System.Windows.Forms.StatusBarPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TargetCompilerErrorsLabel = New System.Windows.Forms.Label()
        Me.FilesCaptionLabel = New System.Windows.Forms.Label()
        Me.CompilerErrorsLabel = New System.Windows.Forms.Label()
        Me.lblConversionNotes = New System.Windows.Forms.Label()
        Me.StatusImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ConvertedLinesLabel = New System.Windows.Forms.Label()
        Me.ConvertedPercentLabel = New System.Windows.Forms.Label()
        Me.NoErrorsPanel = New System.Windows.Forms.Panel()
        Me.ProgressFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CongratulationsLabel = New System.Windows.Forms.Label()
        Me.ConvertingCaptionLabel = New System.Windows.Forms.Label()
        Me.ConvertingColonLabel = New System.Windows.Forms.Label()
        Me.ProgressTablePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.NoErrorsIconLabel = New System.Windows.Forms.Label()
        Me.RuntimeBehaviourLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.ReviewConversionNotes2Label = New System.Windows.Forms.Label()
        Me.CurrentStepLabel = New System.Windows.Forms.Label()
        Me.CurrentStepValueLabel = New System.Windows.Forms.Label()
        Me.CompilerErrorsPanel = New System.Windows.Forms.Panel()
        Me.StatusFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CongratulationsMessageLabel = New System.Windows.Forms.Label()
        Me.ElapsedCaptionLabel = New System.Windows.Forms.Label()
        Me.ElapsedColonLabel = New System.Windows.Forms.Label()
        Me.StatusTablePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ConversionLabel = New System.Windows.Forms.Label()
        Me.ReviewConversionNotesLabel = New System.Windows.Forms.Label()
        Me.EstimatedLabel = New System.Windows.Forms.Label()
        Me.ErrorsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.FixCompilerErrors2Label = New System.Windows.Forms.Label()
        Me.FixCompilerErrorsLabel = New System.Windows.Forms.Label()
        Me.ProblemsCaptionLabel = New System.Windows.Forms.Label()
        Me.ProblemsValueLabel = New System.Windows.Forms.Label()
        Me.TrialLimitPanel = New System.Windows.Forms.Panel()
        Me.PurchaseFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TrialLimitLabel = New System.Windows.Forms.Label()
        Me.PurchaseLink = New System.Windows.Forms.LinkLabel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TrialStatusValueLabel = New System.Windows.Forms.Label()
        Me.ErrorCountCaptionLabel = New System.Windows.Forms.Label()
        Me.TargetCaptionLabel = New System.Windows.Forms.Label()
        Me.VbLinesLabel = New System.Windows.Forms.Label()
        Me.CsLinesLabel = New System.Windows.Forms.Label()
        Me.TotalTargetLinesLabel = New System.Windows.Forms.Label()
        Me.CsLinesInErrorLabel = New System.Windows.Forms.Label()
        Me.TargetLinesInErrorLabel = New System.Windows.Forms.Label()
        Me.PercentAccurateLabel = New System.Windows.Forms.Label()
        Me.PercentAccuratePromptLabel = New System.Windows.Forms.Label()
        Me.btnViewResults = New System.Windows.Forms.Button()
        Me.StoppedPanel = New System.Windows.Forms.Panel()
        Me.ConversionErrorLabel = New System.Windows.Forms.Label()
        Me.ConversionErrorValueLabel = New System.Windows.Forms.Label()
        Me.StoppedMessageLabel = New System.Windows.Forms.Label()
        Me.AfterConvertingOptions = New System.Windows.Forms.ComboBox()
        Me.HeaderPanel.SuspendLayout()
        Me.tlpHeader.SuspendLayout()
        CType(Me.HeaderImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConvertingPanel.SuspendLayout()
        CType(Me.StatusTextPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConvertingStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NoErrorsPanel.SuspendLayout()
        Me.ProgressFlowPanel.SuspendLayout()
        Me.ProgressTablePanel.SuspendLayout()
        Me.CompilerErrorsPanel.SuspendLayout()
        Me.StatusFlowPanel.SuspendLayout()
        Me.StatusTablePanel.SuspendLayout()
        Me.ErrorsFlowPanel.SuspendLayout()
        Me.TrialLimitPanel.SuspendLayout()
        Me.PurchaseFlowPanel.SuspendLayout()
        Me.StoppedPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.tlpHeader)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = StringResources.GetString(729945009)
        Me.HeaderPanel.Size = New System.Drawing.Size(1067, 42)
        Me.HeaderPanel.TabIndex = 1
        '
        'tlpHeader
        '
        Me.tlpHeader.AutoSize = True
        Me.tlpHeader.ColumnCount = 2
        Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHeader.Controls.Add(Me.HeaderImage, 0, 0)
        Me.tlpHeader.Controls.Add(Me.lblConvertingProject, 1, 0)
        Me.tlpHeader.Location = New System.Drawing.Point(10, 4)
        Me.tlpHeader.Name = StringResources.GetString(729944898)
        Me.tlpHeader.RowCount = 1
        Me.tlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHeader.Size = New System.Drawing.Size(471, 35)
        Me.tlpHeader.TabIndex = 2
        '
        'HeaderImage
        '
        Me.HeaderImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderImage.Image = CType(resources.GetObject(StringResources.GetString(729950516)), System.Drawing.Image)
        Me.HeaderImage.Location = New System.Drawing.Point(3, 3)
        Me.HeaderImage.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.HeaderImage.Name = StringResources.GetString(729950495)
        Me.HeaderImage.Size = New System.Drawing.Size(30, 29)
        Me.HeaderImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.HeaderImage.TabIndex = 1
        Me.HeaderImage.TabStop = False
        '
        'lblConvertingProject
        '
        Me.lblConvertingProject.AutoSize = True
        Me.lblConvertingProject.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblConvertingProject.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvertingProject.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConvertingProject.Location = New System.Drawing.Point(33, 0)
        Me.lblConvertingProject.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblConvertingProject.Name = StringResources.GetString(729972260)
        Me.lblConvertingProject.Size = New System.Drawing.Size(147, 35)
        Me.lblConvertingProject.TabIndex = 0
        Me.lblConvertingProject.Text = StringResources.GetString(729972225)
        Me.lblConvertingProject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject(StringResources.GetString(729950670)), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, "")
        Me.IconImageList.Images.SetKeyName(1, "")
        Me.IconImageList.Images.SetKeyName(2, "")
        Me.IconImageList.Images.SetKeyName(3, "")
        Me.IconImageList.Images.SetKeyName(4, "")
        Me.IconImageList.Images.SetKeyName(5, "")
        Me.IconImageList.Images.SetKeyName(6, "")
        '
        'ConvertingPanel
        '
        Me.ConvertingPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConvertingPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.ConvertingPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConvertingPanel.Controls.Add(Me.TimeLeftLabel)
        Me.ConvertingPanel.Controls.Add(Me.StopConvertingLink)
        Me.ConvertingPanel.Controls.Add(Me.LinesCaptionLabel)
        Me.ConvertingPanel.Controls.Add(Me.StatusIconLabel)
        Me.ConvertingPanel.Controls.Add(Me.SummaryLabel)
        Me.ConvertingPanel.Controls.Add(Me.ProjectBeingConvertedLabel)
        Me.ConvertingPanel.Location = New System.Drawing.Point(0, 42)
        Me.ConvertingPanel.Name = StringResources.GetString(729972322)
        Me.ConvertingPanel.Size = New System.Drawing.Size(159, 705)
        Me.ConvertingPanel.TabIndex = 3
        '
        'TimeLeftLabel
        '
        Me.TimeLeftLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TimeLeftLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TimeLeftLabel.Location = New System.Drawing.Point(38, 679)
        Me.TimeLeftLabel.Name = StringResources.GetString(729951404)
        Me.TimeLeftLabel.Size = New System.Drawing.Size(112, 16)
        Me.TimeLeftLabel.TabIndex = 4
        Me.TimeLeftLabel.Text = StringResources.GetString(729951369)
        '
        'StopConvertingLink
        '
        Me.StopConvertingLink.AutoSize = True
        Me.StopConvertingLink.Location = New System.Drawing.Point(7, 110)
        Me.StopConvertingLink.Name = StringResources.GetString(729972342)
        Me.StopConvertingLink.Size = New System.Drawing.Size(83, 13)
        Me.StopConvertingLink.TabIndex = 92
        Me.StopConvertingLink.TabStop = True
        Me.StopConvertingLink.Text = StringResources.GetString(729940917)
        '
        'LinesCaptionLabel
        '
        Me.LinesCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinesCaptionLabel.Location = New System.Drawing.Point(38, 663)
        Me.LinesCaptionLabel.Name = StringResources.GetString(729951385)
        Me.LinesCaptionLabel.Size = New System.Drawing.Size(112, 24)
        Me.LinesCaptionLabel.TabIndex = 3
        Me.LinesCaptionLabel.Text = StringResources.GetString(729951380)
        '
        'StatusIconLabel
        '
        Me.StatusIconLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusIconLabel.Image = CType(resources.GetObject(StringResources.GetString(729951473)), System.Drawing.Image)
        Me.StatusIconLabel.Location = New System.Drawing.Point(6, 663)
        Me.StatusIconLabel.Name = StringResources.GetString(729954417)
        Me.StatusIconLabel.Size = New System.Drawing.Size(24, 24)
        Me.StatusIconLabel.TabIndex = 2
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(8, 56)
        Me.SummaryLabel.Name = StringResources.GetString(729956200)
        Me.SummaryLabel.Size = New System.Drawing.Size(144, 64)
        Me.SummaryLabel.TabIndex = 1
        Me.SummaryLabel.Text = StringResources.GetString(729972319)
        '
        'ProjectBeingConvertedLabel
        '
        Me.ProjectBeingConvertedLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ProjectBeingConvertedLabel.Location = New System.Drawing.Point(8, 16)
        Me.ProjectBeingConvertedLabel.Name = StringResources.GetString(729972117)
        Me.ProjectBeingConvertedLabel.Size = New System.Drawing.Size(144, 32)
        Me.ProjectBeingConvertedLabel.TabIndex = 0
        Me.ProjectBeingConvertedLabel.Text = StringResources.GetString(729972170)
        '
        'ConversionProgress
        '
        Me.ConversionProgress.ForeColor = System.Drawing.Color.Blue
        Me.ConversionProgress.Location = New System.Drawing.Point(179, 264)
        Me.ConversionProgress.Name = StringResources.GetString(729951774)
        Me.ConversionProgress.Size = New System.Drawing.Size(253, 24)
        Me.ConversionProgress.TabIndex = 4
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 747)
        Me.MainStatusBar.Name = StringResources.GetString(729944886)
        Me.MainStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusTextPanel, Me.ConvertingStatusPanel, Me.TimeStatusPanel})
        Me.MainStatusBar.ShowPanels = True
        Me.MainStatusBar.Size = New System.Drawing.Size(1067, 21)
        Me.MainStatusBar.TabIndex = 43
        Me.MainStatusBar.Text = StringResources.GetString(729949211)
        '
        'StatusTextPanel
        '
        Me.StatusTextPanel.Name = StringResources.GetString(729944839)
        '
        'ConvertingStatusPanel
        '
        Me.ConvertingStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.ConvertingStatusPanel.Name = StringResources.GetString(729969798)
        Me.ConvertingStatusPanel.Width = 870
        '
        'TimeStatusPanel
        '
        Me.TimeStatusPanel.Icon = CType(resources.GetObject(StringResources.GetString(729944855)), System.Drawing.Icon)
        Me.TimeStatusPanel.Name = StringResources.GetString(729944932)
        Me.TimeStatusPanel.Text = StringResources.GetString(729944950)
        Me.TimeStatusPanel.Width = 80
        '
        'TargetCompilerErrorsLabel
        '
        Me.TargetCompilerErrorsLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetCompilerErrorsLabel.Location = New System.Drawing.Point(176, 51)
        Me.TargetCompilerErrorsLabel.Name = StringResources.GetString(729972025)
        Me.TargetCompilerErrorsLabel.Size = New System.Drawing.Size(152, 16)
        Me.TargetCompilerErrorsLabel.TabIndex = 44
        Me.TargetCompilerErrorsLabel.Text = StringResources.GetString(729971995)
        '
        'FilesCaptionLabel
        '
        Me.FilesCaptionLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilesCaptionLabel.Location = New System.Drawing.Point(176, 91)
        Me.FilesCaptionLabel.Name = StringResources.GetString(729942239)
        Me.FilesCaptionLabel.Size = New System.Drawing.Size(136, 16)
        Me.FilesCaptionLabel.TabIndex = 45
        Me.FilesCaptionLabel.Text = StringResources.GetString(729972065)
        '
        'CompilerErrorsLabel
        '
        Me.CompilerErrorsLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CompilerErrorsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CompilerErrorsLabel.Location = New System.Drawing.Point(384, 51)
        Me.CompilerErrorsLabel.Name = StringResources.GetString(729943306)
        Me.CompilerErrorsLabel.Size = New System.Drawing.Size(48, 16)
        Me.CompilerErrorsLabel.TabIndex = 46
        Me.CompilerErrorsLabel.Text = "0"
        Me.CompilerErrorsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConversionNotes
        '
        Me.lblConversionNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblConversionNotes.Location = New System.Drawing.Point(384, 91)
        Me.lblConversionNotes.Name = StringResources.GetString(729972041)
        Me.lblConversionNotes.Size = New System.Drawing.Size(48, 16)
        Me.lblConversionNotes.TabIndex = 47
        Me.lblConversionNotes.Text = "0"
        Me.lblConversionNotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusImageList
        '
        Me.StatusImageList.ImageStream = CType(resources.GetObject(StringResources.GetString(729950505)), System.Windows.Forms.ImageListStreamer)
        Me.StatusImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.StatusImageList.Images.SetKeyName(0, "")
        Me.StatusImageList.Images.SetKeyName(1, "")
        Me.StatusImageList.Images.SetKeyName(2, "")
        Me.StatusImageList.Images.SetKeyName(3, "")
        Me.StatusImageList.Images.SetKeyName(4, "")
        '
        'ConvertedLinesLabel
        '
        Me.ConvertedLinesLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertedLinesLabel.Location = New System.Drawing.Point(176, 67)
        Me.ConvertedLinesLabel.Name = StringResources.GetString(729942904)
        Me.ConvertedLinesLabel.Size = New System.Drawing.Size(197, 17)
        Me.ConvertedLinesLabel.TabIndex = 52
        Me.ConvertedLinesLabel.Text = StringResources.GetString(729972048)
        '
        'ConvertedPercentLabel
        '
        Me.ConvertedPercentLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertedPercentLabel.Location = New System.Drawing.Point(176, 107)
        Me.ConvertedPercentLabel.Name = StringResources.GetString(729942112)
        Me.ConvertedPercentLabel.Size = New System.Drawing.Size(304, 24)
        Me.ConvertedPercentLabel.TabIndex = 53
        Me.ConvertedPercentLabel.Text = StringResources.GetString(729971855)
        '
        'NoErrorsPanel
        '
        Me.NoErrorsPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.NoErrorsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoErrorsPanel.Controls.Add(Me.ProgressFlowPanel)
        Me.NoErrorsPanel.Controls.Add(Me.CurrentStepLabel)
        Me.NoErrorsPanel.Controls.Add(Me.CurrentStepValueLabel)
        Me.NoErrorsPanel.Location = New System.Drawing.Point(595, 327)
        Me.NoErrorsPanel.Name = StringResources.GetString(729971915)
        Me.NoErrorsPanel.Size = New System.Drawing.Size(159, 369)
        Me.NoErrorsPanel.TabIndex = 54
        Me.NoErrorsPanel.Visible = False
        '
        'ProgressFlowPanel
        '
        Me.ProgressFlowPanel.AutoSize = True
        Me.ProgressFlowPanel.Controls.Add(Me.CongratulationsLabel)
        Me.ProgressFlowPanel.Controls.Add(Me.ConvertingCaptionLabel)
        Me.ProgressFlowPanel.Controls.Add(Me.ConvertingColonLabel)
        Me.ProgressFlowPanel.Controls.Add(Me.ProgressTablePanel)
        Me.ProgressFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ProgressFlowPanel.Location = New System.Drawing.Point(3, 5)
        Me.ProgressFlowPanel.Name = StringResources.GetString(729970081)
        Me.ProgressFlowPanel.Size = New System.Drawing.Size(150, 179)
        Me.ProgressFlowPanel.TabIndex = 9
        Me.ProgressFlowPanel.WrapContents = False
        '
        'CongratulationsLabel
        '
        Me.CongratulationsLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CongratulationsLabel.Location = New System.Drawing.Point(3, 0)
        Me.CongratulationsLabel.Name = StringResources.GetString(729971921)
        Me.CongratulationsLabel.Size = New System.Drawing.Size(144, 67)
        Me.CongratulationsLabel.TabIndex = 0
        Me.CongratulationsLabel.Text = StringResources.GetString(729971768)
        '
        'ConvertingCaptionLabel
        '
        Me.ConvertingCaptionLabel.AutoSize = True
        Me.ConvertingCaptionLabel.Location = New System.Drawing.Point(3, 67)
        Me.ConvertingCaptionLabel.Name = StringResources.GetString(729971795)
        Me.ConvertingCaptionLabel.Size = New System.Drawing.Size(86, 13)
        Me.ConvertingCaptionLabel.TabIndex = 11
        Me.ConvertingCaptionLabel.Text = StringResources.GetString(729965485)
        '
        'ConvertingColonLabel
        '
        Me.ConvertingColonLabel.AutoSize = True
        Me.ConvertingColonLabel.Location = New System.Drawing.Point(3, 80)
        Me.ConvertingColonLabel.Name = StringResources.GetString(729941642)
        Me.ConvertingColonLabel.Size = New System.Drawing.Size(10, 13)
        Me.ConvertingColonLabel.TabIndex = 10
        Me.ConvertingColonLabel.Text = StringResources.GetString(729954102)
        '
        'ProgressTablePanel
        '
        Me.ProgressTablePanel.AutoSize = True
        Me.ProgressTablePanel.ColumnCount = 2
        Me.ProgressTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ProgressTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ProgressTablePanel.Controls.Add(Me.NoErrorsIconLabel, 0, 0)
        Me.ProgressTablePanel.Controls.Add(Me.RuntimeBehaviourLabel, 1, 1)
        Me.ProgressTablePanel.Controls.Add(Me.PercentLabel, 0, 1)
        Me.ProgressTablePanel.Controls.Add(Me.ReviewConversionNotes2Label, 1, 0)
        Me.ProgressTablePanel.Location = New System.Drawing.Point(3, 96)
        Me.ProgressTablePanel.Name = StringResources.GetString(729965495)
        Me.ProgressTablePanel.RowCount = 2
        Me.ProgressTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ProgressTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ProgressTablePanel.Size = New System.Drawing.Size(140, 80)
        Me.ProgressTablePanel.TabIndex = 1
        '
        'NoErrorsIconLabel
        '
        Me.NoErrorsIconLabel.Image = CType(ImageResources.GetBulletImage(), System.Drawing.Image)
        Me.NoErrorsIconLabel.Location = New System.Drawing.Point(3, 0)
        Me.NoErrorsIconLabel.Name = StringResources.GetString(729951511)
        Me.NoErrorsIconLabel.Size = New System.Drawing.Size(16, 16)
        Me.NoErrorsIconLabel.TabIndex = 7
        '
        'RuntimeBehaviourLabel
        '
        Me.RuntimeBehaviourLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RuntimeBehaviourLabel.Location = New System.Drawing.Point(25, 40)
        Me.RuntimeBehaviourLabel.Name = StringResources.GetString(729965471)
        Me.RuntimeBehaviourLabel.Size = New System.Drawing.Size(112, 40)
        Me.RuntimeBehaviourLabel.TabIndex = 6
        Me.RuntimeBehaviourLabel.Text = StringResources.GetString(729965562)
        '
        'PercentLabel
        '
        Me.PercentLabel.Image = CType(ImageResources.GetBulletImage(), System.Drawing.Image)
        Me.PercentLabel.Location = New System.Drawing.Point(3, 40)
        Me.PercentLabel.Name = StringResources.GetString(729956074)
        Me.PercentLabel.Size = New System.Drawing.Size(16, 16)
        Me.PercentLabel.TabIndex = 8
        '
        'ReviewConversionNotes2Label
        '
        Me.ReviewConversionNotes2Label.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReviewConversionNotes2Label.Location = New System.Drawing.Point(25, 0)
        Me.ReviewConversionNotes2Label.Name = StringResources.GetString(729965510)
        Me.ReviewConversionNotes2Label.Size = New System.Drawing.Size(112, 40)
        Me.ReviewConversionNotes2Label.TabIndex = 5
        Me.ReviewConversionNotes2Label.Text = StringResources.GetString(729965350)
        '
        'CurrentStepLabel
        '
        Me.CurrentStepLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CurrentStepLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CurrentStepLabel.Location = New System.Drawing.Point(8, 339)
        Me.CurrentStepLabel.Name = StringResources.GetString(729956293)
        Me.CurrentStepLabel.Size = New System.Drawing.Size(112, 16)
        Me.CurrentStepLabel.TabIndex = 4
        Me.CurrentStepLabel.Text = StringResources.GetString(729948443)
        '
        'CurrentStepValueLabel
        '
        Me.CurrentStepValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CurrentStepValueLabel.Location = New System.Drawing.Point(8, 323)
        Me.CurrentStepValueLabel.Name = StringResources.GetString(729942365)
        Me.CurrentStepValueLabel.Size = New System.Drawing.Size(112, 24)
        Me.CurrentStepValueLabel.TabIndex = 3
        Me.CurrentStepValueLabel.Text = StringResources.GetString(729951380)
        '
        'CompilerErrorsPanel
        '
        Me.CompilerErrorsPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.CompilerErrorsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CompilerErrorsPanel.Controls.Add(Me.StatusFlowPanel)
        Me.CompilerErrorsPanel.Controls.Add(Me.ProblemsCaptionLabel)
        Me.CompilerErrorsPanel.Controls.Add(Me.ProblemsValueLabel)
        Me.CompilerErrorsPanel.Location = New System.Drawing.Point(401, 321)
        Me.CompilerErrorsPanel.Name = StringResources.GetString(729965312)
        Me.CompilerErrorsPanel.Size = New System.Drawing.Size(159, 372)
        Me.CompilerErrorsPanel.TabIndex = 55
        Me.CompilerErrorsPanel.Visible = False
        '
        'StatusFlowPanel
        '
        Me.StatusFlowPanel.AutoSize = True
        Me.StatusFlowPanel.Controls.Add(Me.CongratulationsMessageLabel)
        Me.StatusFlowPanel.Controls.Add(Me.ElapsedCaptionLabel)
        Me.StatusFlowPanel.Controls.Add(Me.ElapsedColonLabel)
        Me.StatusFlowPanel.Controls.Add(Me.StatusTablePanel)
        Me.StatusFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.StatusFlowPanel.Location = New System.Drawing.Point(3, 5)
        Me.StatusFlowPanel.Name = StringResources.GetString(729956041)
        Me.StatusFlowPanel.Size = New System.Drawing.Size(154, 175)
        Me.StatusFlowPanel.TabIndex = 13
        Me.StatusFlowPanel.WrapContents = False
        '
        'CongratulationsMessageLabel
        '
        Me.CongratulationsMessageLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CongratulationsMessageLabel.Location = New System.Drawing.Point(3, 0)
        Me.CongratulationsMessageLabel.Name = StringResources.GetString(729965416)
        Me.CongratulationsMessageLabel.Size = New System.Drawing.Size(148, 31)
        Me.CongratulationsMessageLabel.TabIndex = 0
        Me.CongratulationsMessageLabel.Text = StringResources.GetString(729965430)
        '
        'ElapsedCaptionLabel
        '
        Me.ElapsedCaptionLabel.AutoSize = True
        Me.ElapsedCaptionLabel.Location = New System.Drawing.Point(3, 31)
        Me.ElapsedCaptionLabel.Name = StringResources.GetString(729965232)
        Me.ElapsedCaptionLabel.Size = New System.Drawing.Size(86, 13)
        Me.ElapsedCaptionLabel.TabIndex = 3
        Me.ElapsedCaptionLabel.Text = StringResources.GetString(729965485)
        '
        'ElapsedColonLabel
        '
        Me.ElapsedColonLabel.AutoSize = True
        Me.ElapsedColonLabel.Location = New System.Drawing.Point(3, 44)
        Me.ElapsedColonLabel.Name = StringResources.GetString(729942085)
        Me.ElapsedColonLabel.Size = New System.Drawing.Size(10, 13)
        Me.ElapsedColonLabel.TabIndex = 2
        Me.ElapsedColonLabel.Text = StringResources.GetString(729954102)
        '
        'StatusTablePanel
        '
        Me.StatusTablePanel.AutoSize = True
        Me.StatusTablePanel.ColumnCount = 2
        Me.StatusTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.StatusTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.StatusTablePanel.Controls.Add(Me.ConversionLabel, 0, 0)
        Me.StatusTablePanel.Controls.Add(Me.ReviewConversionNotesLabel, 1, 1)
        Me.StatusTablePanel.Controls.Add(Me.EstimatedLabel, 0, 1)
        Me.StatusTablePanel.Controls.Add(Me.ErrorsFlowPanel, 1, 0)
        Me.StatusTablePanel.Location = New System.Drawing.Point(3, 57)
        Me.StatusTablePanel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.StatusTablePanel.Name = StringResources.GetString(729965186)
        Me.StatusTablePanel.RowCount = 2
        Me.StatusTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.StatusTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.StatusTablePanel.Size = New System.Drawing.Size(140, 115)
        Me.StatusTablePanel.TabIndex = 1
        '
        'ConversionLabel
        '
        Me.ConversionLabel.Image = CType(ImageResources.GetBulletImage(), System.Drawing.Image)
        Me.ConversionLabel.Location = New System.Drawing.Point(3, 0)
        Me.ConversionLabel.Name = StringResources.GetString(729954507)
        Me.ConversionLabel.Size = New System.Drawing.Size(16, 16)
        Me.ConversionLabel.TabIndex = 10
        '
        'ReviewConversionNotesLabel
        '
        Me.ReviewConversionNotesLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReviewConversionNotesLabel.Location = New System.Drawing.Point(25, 83)
        Me.ReviewConversionNotesLabel.Name = StringResources.GetString(729965290)
        Me.ReviewConversionNotesLabel.Size = New System.Drawing.Size(112, 32)
        Me.ReviewConversionNotesLabel.TabIndex = 5
        Me.ReviewConversionNotesLabel.Text = StringResources.GetString(729965350)
        '
        'EstimatedLabel
        '
        Me.EstimatedLabel.Image = CType(ImageResources.GetBulletImage(), System.Drawing.Image)
        Me.EstimatedLabel.Location = New System.Drawing.Point(3, 83)
        Me.EstimatedLabel.Name = StringResources.GetString(729954328)
        Me.EstimatedLabel.Size = New System.Drawing.Size(16, 16)
        Me.EstimatedLabel.TabIndex = 11
        '
        'ErrorsFlowPanel
        '
        Me.ErrorsFlowPanel.AutoSize = True
        Me.ErrorsFlowPanel.Controls.Add(Me.FixCompilerErrors2Label)
        Me.ErrorsFlowPanel.Controls.Add(Me.FixCompilerErrorsLabel)
        Me.ErrorsFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ErrorsFlowPanel.Location = New System.Drawing.Point(22, 3)
        Me.ErrorsFlowPanel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.ErrorsFlowPanel.Name = StringResources.GetString(729965259)
        Me.ErrorsFlowPanel.Size = New System.Drawing.Size(115, 77)
        Me.ErrorsFlowPanel.TabIndex = 12
        Me.ErrorsFlowPanel.WrapContents = False
        '
        'FixCompilerErrors2Label
        '
        Me.FixCompilerErrors2Label.AutoSize = True
        Me.FixCompilerErrors2Label.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FixCompilerErrors2Label.Location = New System.Drawing.Point(3, 0)
        Me.FixCompilerErrors2Label.Name = StringResources.GetString(729965276)
        Me.FixCompilerErrors2Label.Size = New System.Drawing.Size(93, 13)
        Me.FixCompilerErrors2Label.TabIndex = 14
        Me.FixCompilerErrors2Label.Text = StringResources.GetString(729965112)
        '
        'FixCompilerErrorsLabel
        '
        Me.FixCompilerErrorsLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FixCompilerErrorsLabel.Location = New System.Drawing.Point(3, 19)
        Me.FixCompilerErrorsLabel.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.FixCompilerErrorsLabel.Name = StringResources.GetString(729965062)
        Me.FixCompilerErrorsLabel.Size = New System.Drawing.Size(109, 58)
        Me.FixCompilerErrorsLabel.TabIndex = 9
        Me.FixCompilerErrorsLabel.Text = StringResources.GetString(729965155)
        '
        'ProblemsCaptionLabel
        '
        Me.ProblemsCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProblemsCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProblemsCaptionLabel.Location = New System.Drawing.Point(10, 347)
        Me.ProblemsCaptionLabel.Name = StringResources.GetString(729964986)
        Me.ProblemsCaptionLabel.Size = New System.Drawing.Size(112, 16)
        Me.ProblemsCaptionLabel.TabIndex = 4
        Me.ProblemsCaptionLabel.Text = StringResources.GetString(729948443)
        '
        'ProblemsValueLabel
        '
        Me.ProblemsValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProblemsValueLabel.Location = New System.Drawing.Point(10, 331)
        Me.ProblemsValueLabel.Name = StringResources.GetString(729964980)
        Me.ProblemsValueLabel.Size = New System.Drawing.Size(112, 24)
        Me.ProblemsValueLabel.TabIndex = 3
        Me.ProblemsValueLabel.Text = StringResources.GetString(729951380)
        '
        'TrialLimitPanel
        '
        Me.TrialLimitPanel.BackColor = System.Drawing.Color.MistyRose
        Me.TrialLimitPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrialLimitPanel.Controls.Add(Me.PurchaseFlowPanel)
        Me.TrialLimitPanel.Controls.Add(Me.Label34)
        Me.TrialLimitPanel.Controls.Add(Me.TrialStatusValueLabel)
        Me.TrialLimitPanel.Location = New System.Drawing.Point(793, 99)
        Me.TrialLimitPanel.Name = StringResources.GetString(729964934)
        Me.TrialLimitPanel.Size = New System.Drawing.Size(159, 327)
        Me.TrialLimitPanel.TabIndex = 56
        Me.TrialLimitPanel.Visible = False
        '
        'PurchaseFlowPanel
        '
        Me.PurchaseFlowPanel.Controls.Add(Me.TrialLimitLabel)
        Me.PurchaseFlowPanel.Controls.Add(Me.PurchaseLink)
        Me.PurchaseFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PurchaseFlowPanel.Location = New System.Drawing.Point(3, 5)
        Me.PurchaseFlowPanel.Name = StringResources.GetString(729965026)
        Me.PurchaseFlowPanel.Size = New System.Drawing.Size(141, 213)
        Me.PurchaseFlowPanel.TabIndex = 8
        Me.PurchaseFlowPanel.WrapContents = False
        '
        'TrialLimitLabel
        '
        Me.TrialLimitLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TrialLimitLabel.Location = New System.Drawing.Point(3, 0)
        Me.TrialLimitLabel.Name = StringResources.GetString(729965003)
        Me.TrialLimitLabel.Size = New System.Drawing.Size(144, 118)
        Me.TrialLimitLabel.TabIndex = 0
        Me.TrialLimitLabel.Text = StringResources.GetString(729964997)
        '
        'PurchaseLink
        '
        Me.PurchaseLink.AutoSize = True
        Me.PurchaseLink.Location = New System.Drawing.Point(3, 118)
        Me.PurchaseLink.Name = StringResources.GetString(729964682)
        Me.PurchaseLink.Size = New System.Drawing.Size(50, 13)
        Me.PurchaseLink.TabIndex = 7
        Me.PurchaseLink.TabStop = True
        Me.PurchaseLink.Text = StringResources.GetString(729964697)
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(8, 296)
        Me.Label34.Name = StringResources.GetString(729964779)
        Me.Label34.Size = New System.Drawing.Size(112, 16)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = StringResources.GetString(729948443)
        '
        'TrialStatusValueLabel
        '
        Me.TrialStatusValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrialStatusValueLabel.Location = New System.Drawing.Point(8, 280)
        Me.TrialStatusValueLabel.Name = StringResources.GetString(729964773)
        Me.TrialStatusValueLabel.Size = New System.Drawing.Size(112, 24)
        Me.TrialStatusValueLabel.TabIndex = 3
        Me.TrialStatusValueLabel.Text = StringResources.GetString(729951380)
        '
        'ErrorCountCaptionLabel
        '
        Me.ErrorCountCaptionLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCountCaptionLabel.Location = New System.Drawing.Point(192, 150)
        Me.ErrorCountCaptionLabel.Name = StringResources.GetString(729964791)
        Me.ErrorCountCaptionLabel.Size = New System.Drawing.Size(128, 16)
        Me.ErrorCountCaptionLabel.TabIndex = 59
        Me.ErrorCountCaptionLabel.Text = StringResources.GetString(729964737)
        '
        'TargetCaptionLabel
        '
        Me.TargetCaptionLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetCaptionLabel.Location = New System.Drawing.Point(176, 134)
        Me.TargetCaptionLabel.Name = StringResources.GetString(729964589)
        Me.TargetCaptionLabel.Size = New System.Drawing.Size(104, 16)
        Me.TargetCaptionLabel.TabIndex = 58
        Me.TargetCaptionLabel.Text = StringResources.GetString(729951430)
        '
        'VbLinesLabel
        '
        Me.VbLinesLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VbLinesLabel.Location = New System.Drawing.Point(344, 150)
        Me.VbLinesLabel.Name = StringResources.GetString(729964607)
        Me.VbLinesLabel.Size = New System.Drawing.Size(88, 16)
        Me.VbLinesLabel.TabIndex = 60
        Me.VbLinesLabel.Text = "0"
        Me.VbLinesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CsLinesLabel
        '
        Me.CsLinesLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CsLinesLabel.Location = New System.Drawing.Point(344, 166)
        Me.CsLinesLabel.Name = StringResources.GetString(729964558)
        Me.CsLinesLabel.Size = New System.Drawing.Size(88, 16)
        Me.CsLinesLabel.TabIndex = 62
        Me.CsLinesLabel.Text = "0"
        Me.CsLinesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TotalTargetLinesLabel
        '
        Me.TotalTargetLinesLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalTargetLinesLabel.Location = New System.Drawing.Point(192, 166)
        Me.TotalTargetLinesLabel.Name = StringResources.GetString(729964573)
        Me.TotalTargetLinesLabel.Size = New System.Drawing.Size(112, 16)
        Me.TotalTargetLinesLabel.TabIndex = 61
        Me.TotalTargetLinesLabel.Text = StringResources.GetString(729964667)
        '
        'CsLinesInErrorLabel
        '
        Me.CsLinesInErrorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CsLinesInErrorLabel.Location = New System.Drawing.Point(344, 182)
        Me.CsLinesInErrorLabel.Name = StringResources.GetString(729964611)
        Me.CsLinesInErrorLabel.Size = New System.Drawing.Size(88, 16)
        Me.CsLinesInErrorLabel.TabIndex = 64
        Me.CsLinesInErrorLabel.Text = "0"
        Me.CsLinesInErrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TargetLinesInErrorLabel
        '
        Me.TargetLinesInErrorLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetLinesInErrorLabel.Location = New System.Drawing.Point(192, 182)
        Me.TargetLinesInErrorLabel.Name = StringResources.GetString(729966507)
        Me.TargetLinesInErrorLabel.Size = New System.Drawing.Size(120, 16)
        Me.TargetLinesInErrorLabel.TabIndex = 63
        Me.TargetLinesInErrorLabel.Text = StringResources.GetString(729966519)
        '
        'PercentAccurateLabel
        '
        Me.PercentAccurateLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PercentAccurateLabel.Location = New System.Drawing.Point(344, 198)
        Me.PercentAccurateLabel.Name = StringResources.GetString(729966483)
        Me.PercentAccurateLabel.Size = New System.Drawing.Size(88, 16)
        Me.PercentAccurateLabel.TabIndex = 66
        Me.PercentAccurateLabel.Text = "0"
        Me.PercentAccurateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PercentAccuratePromptLabel
        '
        Me.PercentAccuratePromptLabel.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentAccuratePromptLabel.Location = New System.Drawing.Point(192, 198)
        Me.PercentAccuratePromptLabel.Name = StringResources.GetString(729966566)
        Me.PercentAccuratePromptLabel.Size = New System.Drawing.Size(160, 16)
        Me.PercentAccuratePromptLabel.TabIndex = 65
        Me.PercentAccuratePromptLabel.Text = StringResources.GetString(729966531)
        '
        'btnViewResults
        '
        Me.btnViewResults.Enabled = False
        Me.btnViewResults.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewResults.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewResults.ImageIndex = 4
        Me.btnViewResults.Location = New System.Drawing.Point(179, 226)
        Me.btnViewResults.Name = StringResources.GetString(729966372)
        Me.btnViewResults.Size = New System.Drawing.Size(253, 32)
        Me.btnViewResults.TabIndex = 57
        Me.btnViewResults.Text = "&Cancel"
        '
        'StoppedPanel
        '
        Me.StoppedPanel.BackColor = System.Drawing.Color.MistyRose
        Me.StoppedPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StoppedPanel.Controls.Add(Me.ConversionErrorLabel)
        Me.StoppedPanel.Controls.Add(Me.ConversionErrorValueLabel)
        Me.StoppedPanel.Controls.Add(Me.StoppedMessageLabel)
        Me.StoppedPanel.Location = New System.Drawing.Point(195, 483)
        Me.StoppedPanel.Name = StringResources.GetString(729966441)
        Me.StoppedPanel.Size = New System.Drawing.Size(159, 210)
        Me.StoppedPanel.TabIndex = 93
        Me.StoppedPanel.Visible = False
        '
        'ConversionErrorLabel
        '
        Me.ConversionErrorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConversionErrorLabel.ForeColor = System.Drawing.Color.Red
        Me.ConversionErrorLabel.Location = New System.Drawing.Point(8, 180)
        Me.ConversionErrorLabel.Name = StringResources.GetString(729966456)
        Me.ConversionErrorLabel.Size = New System.Drawing.Size(112, 16)
        Me.ConversionErrorLabel.TabIndex = 4
        Me.ConversionErrorLabel.Text = StringResources.GetString(729972475)
        '
        'ConversionErrorValueLabel
        '
        Me.ConversionErrorValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ConversionErrorValueLabel.Location = New System.Drawing.Point(8, 164)
        Me.ConversionErrorValueLabel.Name = StringResources.GetString(729966410)
        Me.ConversionErrorValueLabel.Size = New System.Drawing.Size(112, 24)
        Me.ConversionErrorValueLabel.TabIndex = 3
        Me.ConversionErrorValueLabel.Text = StringResources.GetString(729951380)
        '
        'StoppedMessageLabel
        '
        Me.StoppedMessageLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.StoppedMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.StoppedMessageLabel.Name = StringResources.GetString(729966404)
        Me.StoppedMessageLabel.Size = New System.Drawing.Size(144, 121)
        Me.StoppedMessageLabel.TabIndex = 0
        Me.StoppedMessageLabel.Text = StringResources.GetString(729966422)
        '
        'AfterConvertingOptions
        '
        Me.AfterConvertingOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AfterConvertingOptions.Enabled = False
        Me.AfterConvertingOptions.Font = New System.Drawing.Font(StringResources.GetString(729954345), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfterConvertingOptions.Items.AddRange(New Object() {StringResources.GetString(729966127), StringResources.GetString(729966107)})
        Me.AfterConvertingOptions.Location = New System.Drawing.Point(179, 294)
        Me.AfterConvertingOptions.Name = StringResources.GetString(729966207)
        Me.AfterConvertingOptions.Size = New System.Drawing.Size(253, 21)
        Me.AfterConvertingOptions.TabIndex = 94
        Me.AfterConvertingOptions.Visible = False
        '
        'frmConverting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1067, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.AfterConvertingOptions)
        Me.Controls.Add(Me.StoppedPanel)
        Me.Controls.Add(Me.PercentAccurateLabel)
        Me.Controls.Add(Me.PercentAccuratePromptLabel)
        Me.Controls.Add(Me.CsLinesInErrorLabel)
        Me.Controls.Add(Me.TargetLinesInErrorLabel)
        Me.Controls.Add(Me.CsLinesLabel)
        Me.Controls.Add(Me.TotalTargetLinesLabel)
        Me.Controls.Add(Me.VbLinesLabel)
        Me.Controls.Add(Me.ErrorCountCaptionLabel)
        Me.Controls.Add(Me.TargetCaptionLabel)
        Me.Controls.Add(Me.btnViewResults)
        Me.Controls.Add(Me.TrialLimitPanel)
        Me.Controls.Add(Me.CompilerErrorsPanel)
        Me.Controls.Add(Me.NoErrorsPanel)
        Me.Controls.Add(Me.ConvertedPercentLabel)
        Me.Controls.Add(Me.ConvertedLinesLabel)
        Me.Controls.Add(Me.lblConversionNotes)
        Me.Controls.Add(Me.CompilerErrorsLabel)
        Me.Controls.Add(Me.FilesCaptionLabel)
        Me.Controls.Add(Me.TargetCompilerErrorsLabel)
        Me.Controls.Add(Me.MainStatusBar)
        Me.Controls.Add(Me.ConversionProgress)
        Me.Controls.Add(Me.ConvertingPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(StringResources.GetString(729955854)), System.Drawing.Icon)
        Me.Name = StringResources.GetString(729966150)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.GetString(729965994)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.tlpHeader.ResumeLayout(False)
        Me.tlpHeader.PerformLayout()
        CType(Me.HeaderImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConvertingPanel.ResumeLayout(False)
        Me.ConvertingPanel.PerformLayout()
        CType(Me.StatusTextPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConvertingStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NoErrorsPanel.ResumeLayout(False)
        Me.NoErrorsPanel.PerformLayout()
        Me.ProgressFlowPanel.ResumeLayout(False)
        Me.ProgressFlowPanel.PerformLayout()
        Me.ProgressTablePanel.ResumeLayout(False)
        Me.CompilerErrorsPanel.ResumeLayout(False)
        Me.CompilerErrorsPanel.PerformLayout()
        Me.StatusFlowPanel.ResumeLayout(False)
        Me.StatusFlowPanel.PerformLayout()
        Me.StatusTablePanel.ResumeLayout(False)
        Me.StatusTablePanel.PerformLayout()
        Me.ErrorsFlowPanel.ResumeLayout(False)
        Me.ErrorsFlowPanel.PerformLayout()
        Me.TrialLimitPanel.ResumeLayout(False)
        Me.PurchaseFlowPanel.ResumeLayout(False)
        Me.PurchaseFlowPanel.PerformLayout()
        Me.StoppedPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
