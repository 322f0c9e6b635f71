Partial Public Class frmConvertingMultipleProjects
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.ProjectNoLabel = New System.Windows.Forms.Label()
        Me.ParallelProcessesLabel = New System.Windows.Forms.Label()
        Me.MaxProcessesNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.KillSelectedButton = New System.Windows.Forms.Button()
        Me.llKillProcesses = New System.Windows.Forms.LinkLabel()
        Me.StopConversionLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.llLocks = New System.Windows.Forms.LinkLabel()
        Me.llExceptions = New System.Windows.Forms.LinkLabel()
        Me.StartPanel = New System.Windows.Forms.Panel()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.ConvertingPanel = New System.Windows.Forms.Panel()
        Me.ConvertingMessageLabel = New System.Windows.Forms.Label()
        Me.EstimatedTimeLeftPromptLabel = New System.Windows.Forms.Label()
        Me.EstimatedTimeLeftLabel = New System.Windows.Forms.Label()
        Me.CompilerErrorsPanel = New System.Windows.Forms.Panel()
        Me.CompilerErrorsMessageLabel = New System.Windows.Forms.Label()
        Me.llReconvertProjectsWithErrors = New System.Windows.Forms.LinkLabel()
        Me.llReconvertVBProjectsWithErrors = New System.Windows.Forms.LinkLabel()
        Me.SuccessPanel = New System.Windows.Forms.Panel()
        Me.SuccessMessageLabel = New System.Windows.Forms.Label()
        Me.TrialLimitPanel = New System.Windows.Forms.Panel()
        Me.TrialLimitMessageLabel = New System.Windows.Forms.Label()
        Me.llPurchase = New System.Windows.Forms.LinkLabel()
        Me.llBuy = New System.Windows.Forms.LinkLabel()
        Me.CriticalErrorPanel = New System.Windows.Forms.Panel()
        Me.CriticalErrorMessageLabel = New System.Windows.Forms.Label()
        Me.KilledPanel = New System.Windows.Forms.Panel()
        Me.KilledMessageLabel = New System.Windows.Forms.Label()
        Me.NotConvertedPanel = New System.Windows.Forms.Panel()
        Me.NotConvertedMessageLabel = New System.Windows.Forms.Label()
        Me.SummaryTitleLabel = New System.Windows.Forms.Label()
        Me.SummaryTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SuccessfulPromptLabel = New System.Windows.Forms.Label()
        Me.ProjectsSuccessfulLabel = New System.Windows.Forms.Label()
        Me.WarningsPromptLabel = New System.Windows.Forms.Label()
        Me.ProjectsWithWarningsLabel = New System.Windows.Forms.Label()
        Me.NotConvertedPromptLabel = New System.Windows.Forms.Label()
        Me.ProjectsNotConvertedLabel = New System.Windows.Forms.Label()
        Me.SummarySpacerLabel = New System.Windows.Forms.Label()
        Me.FilesPromptLabel = New System.Windows.Forms.Label()
        Me.TotalFilesLabel = New System.Windows.Forms.Label()
        Me.LinesPromptLabel = New System.Windows.Forms.Label()
        Me.TotalLinesLabel = New System.Windows.Forms.Label()
        Me.LinesInErrorPromptLabel = New System.Windows.Forms.Label()
        Me.LinesInErrorLabel = New System.Windows.Forms.Label()
        Me.PercentConvertedPromptLabel = New System.Windows.Forms.Label()
        Me.PercentConvertedLabel = New System.Windows.Forms.Label()
        Me.CsLinesInErrorLabel = New System.Windows.Forms.Label()
        Me.ProjectsExceedingTrialPromptLabel = New System.Windows.Forms.Label()
        Me.ProjectsExceedingTrialLimitLabel = New System.Windows.Forms.Label()
        Me.TrialNoticeLabel = New System.Windows.Forms.Label()
        Me.TrialSpacerLabel = New System.Windows.Forms.Label()
        Me.ConversionProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ActiveProjectsLabel = New System.Windows.Forms.Label()
        Me.ProcessesListView = New System.Windows.Forms.ListView()
        Me.ProcessIdColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ProjectColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PercentDoneColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ProcessesContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.KillProcessMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusPanel = New System.Windows.Forms.StatusBarPanel()
        Me.InfoPanel = New System.Windows.Forms.StatusBarPanel()
        Me.TimePanel = New System.Windows.Forms.StatusBarPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.StartPanel.SuspendLayout()
        Me.ConvertingPanel.SuspendLayout()
        Me.CompilerErrorsPanel.SuspendLayout()
        Me.SuccessPanel.SuspendLayout()
        Me.TrialLimitPanel.SuspendLayout()
        Me.CriticalErrorPanel.SuspendLayout()
        Me.KilledPanel.SuspendLayout()
        Me.NotConvertedPanel.SuspendLayout()
        Me.SummaryTableLayoutPanel.SuspendLayout()
        Me.ProcessesContextMenu.SuspendLayout()
        CType(Me.MaxProcessesNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProjectNoLabel
        '
        Me.ProjectNoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectNoLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectNoLabel.Location = New System.Drawing.Point(8, 8)
        Me.ProjectNoLabel.Name = "ProjectNoLabel"
        Me.ProjectNoLabel.Size = New System.Drawing.Size(200, 16)
        Me.ProjectNoLabel.Text = ""
        '
        'StopConversionLinkLabel
        '
        Me.StopConversionLinkLabel.AutoSize = True
        Me.StopConversionLinkLabel.Location = New System.Drawing.Point(220, 8)
        Me.StopConversionLinkLabel.Name = "StopConversionLinkLabel"
        Me.StopConversionLinkLabel.TabStop = True
        Me.StopConversionLinkLabel.Text = "Stop converting"
        '
        'llLocks
        '
        Me.llLocks.AutoSize = True
        Me.llLocks.Location = New System.Drawing.Point(340, 8)
        Me.llLocks.Name = "llLocks"
        Me.llLocks.TabStop = True
        Me.llLocks.Text = "General"
        '
        'llExceptions
        '
        Me.llExceptions.AutoSize = True
        Me.llExceptions.Location = New System.Drawing.Point(400, 8)
        Me.llExceptions.Name = "llExceptions"
        Me.llExceptions.TabStop = True
        Me.llExceptions.Text = "Instructions"
        '
        'ParallelProcessesLabel
        '
        Me.ParallelProcessesLabel.Location = New System.Drawing.Point(8, 34)
        Me.ParallelProcessesLabel.Name = "ParallelProcessesLabel"
        Me.ParallelProcessesLabel.Size = New System.Drawing.Size(130, 16)
        Me.ParallelProcessesLabel.Text = "Parallel processes:"
        '
        'MaxProcessesNumericUpDown
        '
        Me.MaxProcessesNumericUpDown.Location = New System.Drawing.Point(140, 31)
        Me.MaxProcessesNumericUpDown.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.MaxProcessesNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MaxProcessesNumericUpDown.Name = "MaxProcessesNumericUpDown"
        Me.MaxProcessesNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.MaxProcessesNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'KillSelectedButton
        '
        Me.KillSelectedButton.Location = New System.Drawing.Point(200, 29)
        Me.KillSelectedButton.Name = "KillSelectedButton"
        Me.KillSelectedButton.Size = New System.Drawing.Size(110, 23)
        Me.KillSelectedButton.Text = "Stop selected"
        '
        'llKillProcesses
        '
        Me.llKillProcesses.AutoSize = True
        Me.llKillProcesses.Location = New System.Drawing.Point(320, 34)
        Me.llKillProcesses.Name = "llKillProcesses"
        Me.llKillProcesses.TabStop = True
        Me.llKillProcesses.Text = "Stop all processes"
        '
        'StartPanel
        '
        Me.StartPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.StartPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartPanel.Controls.Add(Me.StartLabel)
        Me.StartPanel.Location = New System.Drawing.Point(8, 60)
        Me.StartPanel.Name = "StartPanel"
        Me.StartPanel.Size = New System.Drawing.Size(200, 230)
        '
        'StartLabel
        '
        Me.StartLabel.Location = New System.Drawing.Point(8, 8)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(180, 60)
        Me.StartLabel.Text = "Preparing the conversion of the projects."
        '
        'ConvertingPanel
        '
        Me.ConvertingPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.ConvertingPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConvertingPanel.Controls.Add(Me.ConvertingMessageLabel)
        Me.ConvertingPanel.Controls.Add(Me.EstimatedTimeLeftPromptLabel)
        Me.ConvertingPanel.Controls.Add(Me.EstimatedTimeLeftLabel)
        Me.ConvertingPanel.Location = New System.Drawing.Point(8, 60)
        Me.ConvertingPanel.Name = "ConvertingPanel"
        Me.ConvertingPanel.Size = New System.Drawing.Size(200, 230)
        '
        'ConvertingMessageLabel
        '
        Me.ConvertingMessageLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertingMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.ConvertingMessageLabel.Name = "ConvertingMessageLabel"
        Me.ConvertingMessageLabel.Size = New System.Drawing.Size(180, 60)
        Me.ConvertingMessageLabel.Text = "Your projects are being converted to C#."
        '
        'EstimatedTimeLeftPromptLabel
        '
        Me.EstimatedTimeLeftPromptLabel.Location = New System.Drawing.Point(8, 80)
        Me.EstimatedTimeLeftPromptLabel.Name = "EstimatedTimeLeftPromptLabel"
        Me.EstimatedTimeLeftPromptLabel.Size = New System.Drawing.Size(180, 16)
        Me.EstimatedTimeLeftPromptLabel.Text = "Estimated time left:"
        '
        'EstimatedTimeLeftLabel
        '
        Me.EstimatedTimeLeftLabel.ForeColor = System.Drawing.Color.Blue
        Me.EstimatedTimeLeftLabel.Location = New System.Drawing.Point(8, 98)
        Me.EstimatedTimeLeftLabel.Name = "EstimatedTimeLeftLabel"
        Me.EstimatedTimeLeftLabel.Size = New System.Drawing.Size(180, 32)
        Me.EstimatedTimeLeftLabel.Text = ""
        '
        'CompilerErrorsPanel
        '
        Me.CompilerErrorsPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.CompilerErrorsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CompilerErrorsPanel.Controls.Add(Me.CompilerErrorsMessageLabel)
        Me.CompilerErrorsPanel.Controls.Add(Me.llReconvertProjectsWithErrors)
        Me.CompilerErrorsPanel.Controls.Add(Me.llReconvertVBProjectsWithErrors)
        Me.CompilerErrorsPanel.Location = New System.Drawing.Point(8, 60)
        Me.CompilerErrorsPanel.Name = "CompilerErrorsPanel"
        Me.CompilerErrorsPanel.Size = New System.Drawing.Size(200, 230)
        Me.CompilerErrorsPanel.Visible = False
        '
        'CompilerErrorsMessageLabel
        '
        Me.CompilerErrorsMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.CompilerErrorsMessageLabel.Name = "CompilerErrorsMessageLabel"
        Me.CompilerErrorsMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.CompilerErrorsMessageLabel.Text = "The projects are converted. The C# of some projects has compiler errors to fix by hand."
        '
        'llReconvertProjectsWithErrors
        '
        Me.llReconvertProjectsWithErrors.AutoSize = True
        Me.llReconvertProjectsWithErrors.Location = New System.Drawing.Point(8, 120)
        Me.llReconvertProjectsWithErrors.Name = "llReconvertProjectsWithErrors"
        Me.llReconvertProjectsWithErrors.TabStop = True
        Me.llReconvertProjectsWithErrors.Text = "Convert the projects with errors again"
        '
        'llReconvertVBProjectsWithErrors
        '
        Me.llReconvertVBProjectsWithErrors.AutoSize = True
        Me.llReconvertVBProjectsWithErrors.Location = New System.Drawing.Point(8, 140)
        Me.llReconvertVBProjectsWithErrors.Name = "llReconvertVBProjectsWithErrors"
        Me.llReconvertVBProjectsWithErrors.TabStop = True
        Me.llReconvertVBProjectsWithErrors.Text = "Convert the projects with VB errors again"
        '
        'SuccessPanel
        '
        Me.SuccessPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.SuccessPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SuccessPanel.Controls.Add(Me.SuccessMessageLabel)
        Me.SuccessPanel.Location = New System.Drawing.Point(8, 60)
        Me.SuccessPanel.Name = "SuccessPanel"
        Me.SuccessPanel.Size = New System.Drawing.Size(200, 230)
        Me.SuccessPanel.Visible = False
        '
        'SuccessMessageLabel
        '
        Me.SuccessMessageLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.SuccessMessageLabel.Name = "SuccessMessageLabel"
        Me.SuccessMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.SuccessMessageLabel.Text = "Congratulations! The projects are converted and their C# compiles without errors."
        '
        'TrialLimitPanel
        '
        Me.TrialLimitPanel.BackColor = System.Drawing.Color.MistyRose
        Me.TrialLimitPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrialLimitPanel.Controls.Add(Me.TrialLimitMessageLabel)
        Me.TrialLimitPanel.Controls.Add(Me.llPurchase)
        Me.TrialLimitPanel.Controls.Add(Me.llBuy)
        Me.TrialLimitPanel.Location = New System.Drawing.Point(8, 60)
        Me.TrialLimitPanel.Name = "TrialLimitPanel"
        Me.TrialLimitPanel.Size = New System.Drawing.Size(200, 230)
        Me.TrialLimitPanel.Visible = False
        '
        'TrialLimitMessageLabel
        '
        Me.TrialLimitMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.TrialLimitMessageLabel.Name = "TrialLimitMessageLabel"
        Me.TrialLimitMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.TrialLimitMessageLabel.Text = "Some projects have more lines than the trial version converts and were not converted."
        '
        'llPurchase
        '
        Me.llPurchase.AutoSize = True
        Me.llPurchase.Location = New System.Drawing.Point(8, 120)
        Me.llPurchase.Name = "llPurchase"
        Me.llPurchase.TabStop = True
        Me.llPurchase.Text = "Purchase"
        '
        'llBuy
        '
        Me.llBuy.AutoSize = True
        Me.llBuy.Location = New System.Drawing.Point(8, 140)
        Me.llBuy.Name = "llBuy"
        Me.llBuy.TabStop = True
        Me.llBuy.Text = "Buy now"
        '
        'CriticalErrorPanel
        '
        Me.CriticalErrorPanel.BackColor = System.Drawing.Color.MistyRose
        Me.CriticalErrorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CriticalErrorPanel.Controls.Add(Me.CriticalErrorMessageLabel)
        Me.CriticalErrorPanel.Location = New System.Drawing.Point(8, 60)
        Me.CriticalErrorPanel.Name = "CriticalErrorPanel"
        Me.CriticalErrorPanel.Size = New System.Drawing.Size(200, 230)
        Me.CriticalErrorPanel.Visible = False
        '
        'CriticalErrorMessageLabel
        '
        Me.CriticalErrorMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.CriticalErrorMessageLabel.Name = "CriticalErrorMessageLabel"
        Me.CriticalErrorMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.CriticalErrorMessageLabel.Text = "The conversion stopped on a critical error."
        '
        'KilledPanel
        '
        Me.KilledPanel.BackColor = System.Drawing.Color.MistyRose
        Me.KilledPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KilledPanel.Controls.Add(Me.KilledMessageLabel)
        Me.KilledPanel.Location = New System.Drawing.Point(8, 60)
        Me.KilledPanel.Name = "KilledPanel"
        Me.KilledPanel.Size = New System.Drawing.Size(200, 230)
        Me.KilledPanel.Visible = False
        '
        'KilledMessageLabel
        '
        Me.KilledMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.KilledMessageLabel.Name = "KilledMessageLabel"
        Me.KilledMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.KilledMessageLabel.Text = "The conversion was stopped; the projects of the stopped processes are not converted."
        '
        'NotConvertedPanel
        '
        Me.NotConvertedPanel.BackColor = System.Drawing.Color.MistyRose
        Me.NotConvertedPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NotConvertedPanel.Controls.Add(Me.NotConvertedMessageLabel)
        Me.NotConvertedPanel.Location = New System.Drawing.Point(8, 60)
        Me.NotConvertedPanel.Name = "NotConvertedPanel"
        Me.NotConvertedPanel.Size = New System.Drawing.Size(200, 230)
        Me.NotConvertedPanel.Visible = False
        '
        'NotConvertedMessageLabel
        '
        Me.NotConvertedMessageLabel.Location = New System.Drawing.Point(8, 8)
        Me.NotConvertedMessageLabel.Name = "NotConvertedMessageLabel"
        Me.NotConvertedMessageLabel.Size = New System.Drawing.Size(180, 100)
        Me.NotConvertedMessageLabel.Text = "Some projects could not be converted."
        '
        'SummaryTitleLabel
        '
        Me.SummaryTitleLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryTitleLabel.Location = New System.Drawing.Point(216, 60)
        Me.SummaryTitleLabel.Name = "SummaryTitleLabel"
        Me.SummaryTitleLabel.Size = New System.Drawing.Size(300, 16)
        Me.SummaryTitleLabel.Text = "Conversion summary"
        '
        'SummaryTableLayoutPanel
        '
        Me.SummaryTableLayoutPanel.AutoSize = True
        Me.SummaryTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SummaryTableLayoutPanel.ColumnCount = 2
        Me.SummaryTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.SummaryTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.SummaryTableLayoutPanel.Controls.Add(Me.SuccessfulPromptLabel, 0, 0)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.ProjectsSuccessfulLabel, 1, 0)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.WarningsPromptLabel, 0, 1)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.ProjectsWithWarningsLabel, 1, 1)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.NotConvertedPromptLabel, 0, 2)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.ProjectsNotConvertedLabel, 1, 2)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.SummarySpacerLabel, 0, 3)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.FilesPromptLabel, 0, 4)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.TotalFilesLabel, 1, 4)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.LinesPromptLabel, 0, 5)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.TotalLinesLabel, 1, 5)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.LinesInErrorPromptLabel, 0, 6)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.LinesInErrorLabel, 1, 6)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.PercentConvertedPromptLabel, 0, 7)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.PercentConvertedLabel, 1, 7)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.CsLinesInErrorLabel, 0, 8)
        Me.SummaryTableLayoutPanel.SetColumnSpan(Me.CsLinesInErrorLabel, 2)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.ProjectsExceedingTrialPromptLabel, 0, 9)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.ProjectsExceedingTrialLimitLabel, 1, 9)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.TrialNoticeLabel, 0, 10)
        Me.SummaryTableLayoutPanel.SetColumnSpan(Me.TrialNoticeLabel, 2)
        Me.SummaryTableLayoutPanel.Controls.Add(Me.TrialSpacerLabel, 0, 11)
        Me.SummaryTableLayoutPanel.Location = New System.Drawing.Point(216, 80)
        Me.SummaryTableLayoutPanel.Name = "SummaryTableLayoutPanel"
        Me.SummaryTableLayoutPanel.RowCount = 13
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SummaryTableLayoutPanel.Size = New System.Drawing.Size(300, 200)
        '
        'SuccessfulPromptLabel
        '
        Me.SuccessfulPromptLabel.AutoSize = True
        Me.SuccessfulPromptLabel.Name = "SuccessfulPromptLabel"
        Me.SuccessfulPromptLabel.Text = "Projects converted without compiler errors"
        '
        'ProjectsSuccessfulLabel
        '
        Me.ProjectsSuccessfulLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ProjectsSuccessfulLabel.AutoSize = True
        Me.ProjectsSuccessfulLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectsSuccessfulLabel.Name = "ProjectsSuccessfulLabel"
        Me.ProjectsSuccessfulLabel.Text = "0"
        Me.ProjectsSuccessfulLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WarningsPromptLabel
        '
        Me.WarningsPromptLabel.AutoSize = True
        Me.WarningsPromptLabel.Name = "WarningsPromptLabel"
        Me.WarningsPromptLabel.Text = "Projects converted with compiler errors"
        '
        'ProjectsWithWarningsLabel
        '
        Me.ProjectsWithWarningsLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ProjectsWithWarningsLabel.AutoSize = True
        Me.ProjectsWithWarningsLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectsWithWarningsLabel.Name = "ProjectsWithWarningsLabel"
        Me.ProjectsWithWarningsLabel.Text = "0"
        Me.ProjectsWithWarningsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NotConvertedPromptLabel
        '
        Me.NotConvertedPromptLabel.AutoSize = True
        Me.NotConvertedPromptLabel.Name = "NotConvertedPromptLabel"
        Me.NotConvertedPromptLabel.Text = "Projects not converted"
        '
        'ProjectsNotConvertedLabel
        '
        Me.ProjectsNotConvertedLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ProjectsNotConvertedLabel.AutoSize = True
        Me.ProjectsNotConvertedLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectsNotConvertedLabel.Name = "ProjectsNotConvertedLabel"
        Me.ProjectsNotConvertedLabel.Text = "0"
        Me.ProjectsNotConvertedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SummarySpacerLabel
        '
        Me.SummarySpacerLabel.AutoSize = True
        Me.SummarySpacerLabel.Name = "SummarySpacerLabel"
        Me.SummarySpacerLabel.Text = " "
        '
        'FilesPromptLabel
        '
        Me.FilesPromptLabel.AutoSize = True
        Me.FilesPromptLabel.Name = "FilesPromptLabel"
        Me.FilesPromptLabel.Text = "Files converted"
        '
        'TotalFilesLabel
        '
        Me.TotalFilesLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TotalFilesLabel.AutoSize = True
        Me.TotalFilesLabel.ForeColor = System.Drawing.Color.Blue
        Me.TotalFilesLabel.Name = "TotalFilesLabel"
        Me.TotalFilesLabel.Text = "0"
        Me.TotalFilesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinesPromptLabel
        '
        Me.LinesPromptLabel.AutoSize = True
        Me.LinesPromptLabel.Name = "LinesPromptLabel"
        Me.LinesPromptLabel.Text = "C# lines"
        '
        'TotalLinesLabel
        '
        Me.TotalLinesLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TotalLinesLabel.AutoSize = True
        Me.TotalLinesLabel.ForeColor = System.Drawing.Color.Blue
        Me.TotalLinesLabel.Name = "TotalLinesLabel"
        Me.TotalLinesLabel.Text = "0"
        Me.TotalLinesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinesInErrorPromptLabel
        '
        Me.LinesInErrorPromptLabel.AutoSize = True
        Me.LinesInErrorPromptLabel.Name = "LinesInErrorPromptLabel"
        Me.LinesInErrorPromptLabel.Text = "C# lines in error"
        '
        'LinesInErrorLabel
        '
        Me.LinesInErrorLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LinesInErrorLabel.AutoSize = True
        Me.LinesInErrorLabel.ForeColor = System.Drawing.Color.Blue
        Me.LinesInErrorLabel.Name = "LinesInErrorLabel"
        Me.LinesInErrorLabel.Text = "0"
        Me.LinesInErrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PercentConvertedPromptLabel
        '
        Me.PercentConvertedPromptLabel.AutoSize = True
        Me.PercentConvertedPromptLabel.Name = "PercentConvertedPromptLabel"
        Me.PercentConvertedPromptLabel.Text = "Lines converted without errors"
        '
        'PercentConvertedLabel
        '
        Me.PercentConvertedLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PercentConvertedLabel.AutoSize = True
        Me.PercentConvertedLabel.ForeColor = System.Drawing.Color.Blue
        Me.PercentConvertedLabel.Name = "PercentConvertedLabel"
        Me.PercentConvertedLabel.Text = "0"
        Me.PercentConvertedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CsLinesInErrorLabel
        '
        Me.CsLinesInErrorLabel.AutoSize = True
        Me.CsLinesInErrorLabel.Name = "CsLinesInErrorLabel"
        Me.CsLinesInErrorLabel.Text = ""
        '
        'ProjectsExceedingTrialPromptLabel
        '
        Me.ProjectsExceedingTrialPromptLabel.AutoSize = True
        Me.ProjectsExceedingTrialPromptLabel.Name = "ProjectsExceedingTrialPromptLabel"
        Me.ProjectsExceedingTrialPromptLabel.Text = "Projects exceeding the trial limit"
        Me.ProjectsExceedingTrialPromptLabel.Visible = False
        '
        'ProjectsExceedingTrialLimitLabel
        '
        Me.ProjectsExceedingTrialLimitLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ProjectsExceedingTrialLimitLabel.AutoSize = True
        Me.ProjectsExceedingTrialLimitLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProjectsExceedingTrialLimitLabel.Name = "ProjectsExceedingTrialLimitLabel"
        Me.ProjectsExceedingTrialLimitLabel.Text = "0"
        Me.ProjectsExceedingTrialLimitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ProjectsExceedingTrialLimitLabel.Visible = False
        '
        'TrialNoticeLabel
        '
        Me.TrialNoticeLabel.AutoSize = True
        Me.TrialNoticeLabel.Name = "TrialNoticeLabel"
        Me.TrialNoticeLabel.Text = "The trial version converts projects up to its line limit only."
        Me.TrialNoticeLabel.Visible = False
        '
        'TrialSpacerLabel
        '
        Me.TrialSpacerLabel.AutoSize = True
        Me.TrialSpacerLabel.Name = "TrialSpacerLabel"
        Me.TrialSpacerLabel.Text = " "
        '
        'ConversionProgressBar
        '
        Me.ConversionProgressBar.Location = New System.Drawing.Point(216, 290)
        Me.ConversionProgressBar.Name = "ConversionProgressBar"
        Me.ConversionProgressBar.Size = New System.Drawing.Size(300, 20)
        '
        'CloseButton
        '
        Me.CloseButton.Enabled = False
        Me.CloseButton.Location = New System.Drawing.Point(330, 316)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.Text = "Close"
        '
        'ActiveProjectsLabel
        '
        Me.ActiveProjectsLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveProjectsLabel.Location = New System.Drawing.Point(8, 350)
        Me.ActiveProjectsLabel.Name = "ActiveProjectsLabel"
        Me.ActiveProjectsLabel.Size = New System.Drawing.Size(300, 16)
        Me.ActiveProjectsLabel.Text = "Projects being converted"
        '
        'ProcessesListView
        '
        Me.ProcessesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProcessIdColumnHeader, Me.ProjectColumnHeader, Me.PathColumnHeader, Me.PercentDoneColumnHeader})
        Me.ProcessesListView.ContextMenuStrip = Me.ProcessesContextMenu
        Me.ProcessesListView.FullRowSelect = True
        Me.ProcessesListView.Location = New System.Drawing.Point(8, 368)
        Me.ProcessesListView.Name = "ProcessesListView"
        Me.ProcessesListView.Size = New System.Drawing.Size(508, 100)
        Me.ProcessesListView.UseCompatibleStateImageBehavior = False
        Me.ProcessesListView.View = System.Windows.Forms.View.Details
        '
        'ProcessIdColumnHeader
        '
        Me.ProcessIdColumnHeader.Text = "Process"
        Me.ProcessIdColumnHeader.Width = 60
        '
        'ProjectColumnHeader
        '
        Me.ProjectColumnHeader.Text = "Project"
        Me.ProjectColumnHeader.Width = 140
        '
        'PathColumnHeader
        '
        Me.PathColumnHeader.Text = "Folder"
        Me.PathColumnHeader.Width = 220
        '
        'PercentDoneColumnHeader
        '
        Me.PercentDoneColumnHeader.Text = "% Done"
        Me.PercentDoneColumnHeader.Width = 60
        '
        'ProcessesContextMenu
        '
        Me.ProcessesContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KillProcessMenuItem})
        Me.ProcessesContextMenu.Name = "ProcessesContextMenu"
        '
        'KillProcessMenuItem
        '
        Me.KillProcessMenuItem.Name = "KillProcessMenuItem"
        Me.KillProcessMenuItem.Text = "Stop process"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 498)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusPanel, Me.InfoPanel, Me.TimePanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(524, 22)
        '
        'StatusPanel
        '
        Me.StatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusPanel.Name = "StatusPanel"
        Me.StatusPanel.Width = 10
        '
        'InfoPanel
        '
        Me.InfoPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Width = 400
        '
        'TimePanel
        '
        Me.TimePanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.TimePanel.Name = "TimePanel"
        Me.TimePanel.Width = 64
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmConvertingMultipleProjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(524, 520)
        Me.Controls.Add(Me.ProjectNoLabel)
        Me.Controls.Add(Me.StopConversionLinkLabel)
        Me.Controls.Add(Me.llLocks)
        Me.Controls.Add(Me.llExceptions)
        Me.Controls.Add(Me.ParallelProcessesLabel)
        Me.Controls.Add(Me.MaxProcessesNumericUpDown)
        Me.Controls.Add(Me.KillSelectedButton)
        Me.Controls.Add(Me.llKillProcesses)
        Me.Controls.Add(Me.StartPanel)
        Me.Controls.Add(Me.ConvertingPanel)
        Me.Controls.Add(Me.CompilerErrorsPanel)
        Me.Controls.Add(Me.SuccessPanel)
        Me.Controls.Add(Me.TrialLimitPanel)
        Me.Controls.Add(Me.CriticalErrorPanel)
        Me.Controls.Add(Me.KilledPanel)
        Me.Controls.Add(Me.NotConvertedPanel)
        Me.Controls.Add(Me.SummaryTitleLabel)
        Me.Controls.Add(Me.SummaryTableLayoutPanel)
        Me.Controls.Add(Me.ConversionProgressBar)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ActiveProjectsLabel)
        Me.Controls.Add(Me.ProcessesListView)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmConvertingMultipleProjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Converting Projects"
        Me.StartPanel.ResumeLayout(False)
        Me.ConvertingPanel.ResumeLayout(False)
        Me.CompilerErrorsPanel.ResumeLayout(False)
        Me.SuccessPanel.ResumeLayout(False)
        Me.TrialLimitPanel.ResumeLayout(False)
        Me.CriticalErrorPanel.ResumeLayout(False)
        Me.KilledPanel.ResumeLayout(False)
        Me.NotConvertedPanel.ResumeLayout(False)
        Me.SummaryTableLayoutPanel.ResumeLayout(False)
        Me.ProcessesContextMenu.ResumeLayout(False)
        CType(Me.MaxProcessesNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProjectNoLabel As System.Windows.Forms.Label
    Friend WithEvents ParallelProcessesLabel As System.Windows.Forms.Label
    Friend WithEvents MaxProcessesNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents KillSelectedButton As System.Windows.Forms.Button
    Friend WithEvents llKillProcesses As System.Windows.Forms.LinkLabel
    Friend WithEvents StopConversionLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents llLocks As System.Windows.Forms.LinkLabel
    Friend WithEvents llExceptions As System.Windows.Forms.LinkLabel
    Friend WithEvents StartPanel As System.Windows.Forms.Panel
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents ConvertingPanel As System.Windows.Forms.Panel
    Friend WithEvents ConvertingMessageLabel As System.Windows.Forms.Label
    Friend WithEvents EstimatedTimeLeftPromptLabel As System.Windows.Forms.Label
    Friend WithEvents EstimatedTimeLeftLabel As System.Windows.Forms.Label
    Friend WithEvents CompilerErrorsPanel As System.Windows.Forms.Panel
    Friend WithEvents CompilerErrorsMessageLabel As System.Windows.Forms.Label
    Friend WithEvents llReconvertProjectsWithErrors As System.Windows.Forms.LinkLabel
    Friend WithEvents llReconvertVBProjectsWithErrors As System.Windows.Forms.LinkLabel
    Friend WithEvents SuccessPanel As System.Windows.Forms.Panel
    Friend WithEvents SuccessMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TrialLimitPanel As System.Windows.Forms.Panel
    Friend WithEvents TrialLimitMessageLabel As System.Windows.Forms.Label
    Friend WithEvents llPurchase As System.Windows.Forms.LinkLabel
    Friend WithEvents llBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents CriticalErrorPanel As System.Windows.Forms.Panel
    Friend WithEvents CriticalErrorMessageLabel As System.Windows.Forms.Label
    Friend WithEvents KilledPanel As System.Windows.Forms.Panel
    Friend WithEvents KilledMessageLabel As System.Windows.Forms.Label
    Friend WithEvents NotConvertedPanel As System.Windows.Forms.Panel
    Friend WithEvents NotConvertedMessageLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SuccessfulPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectsSuccessfulLabel As System.Windows.Forms.Label
    Friend WithEvents WarningsPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectsWithWarningsLabel As System.Windows.Forms.Label
    Friend WithEvents NotConvertedPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectsNotConvertedLabel As System.Windows.Forms.Label
    Friend WithEvents SummarySpacerLabel As System.Windows.Forms.Label
    Friend WithEvents FilesPromptLabel As System.Windows.Forms.Label
    Friend WithEvents TotalFilesLabel As System.Windows.Forms.Label
    Friend WithEvents LinesPromptLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLinesLabel As System.Windows.Forms.Label
    Friend WithEvents LinesInErrorPromptLabel As System.Windows.Forms.Label
    Friend WithEvents LinesInErrorLabel As System.Windows.Forms.Label
    Friend WithEvents PercentConvertedPromptLabel As System.Windows.Forms.Label
    Friend WithEvents PercentConvertedLabel As System.Windows.Forms.Label
    Friend WithEvents CsLinesInErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectsExceedingTrialPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectsExceedingTrialLimitLabel As System.Windows.Forms.Label
    Friend WithEvents TrialNoticeLabel As System.Windows.Forms.Label
    Friend WithEvents TrialSpacerLabel As System.Windows.Forms.Label
    Friend WithEvents ConversionProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ActiveProjectsLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessesListView As System.Windows.Forms.ListView
    Friend WithEvents ProcessIdColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PercentDoneColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProcessesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KillProcessMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents InfoPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TimePanel As System.Windows.Forms.StatusBarPanel

End Class
