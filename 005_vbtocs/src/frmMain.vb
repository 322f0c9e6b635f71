<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' This initializer runs before the constructor body, so the flag is already True before
    ''' InitializeComponent starts. Any handler that InitializeComponent raises while it sets
    ''' control properties will read True, not False.
    ''' </summary>
    Private _isInitialized As Boolean = True

    ''' <summary>
    ''' Shared, so every frmMain instance reads and writes the same key. It stays Nothing until
    ''' something assigns it. A second main window would overwrite the key the first one set.
    ''' </summary>
    Private Shared _selectedPanelKey As String

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Every WithEvents field below stays Nothing until InitializeComponent returns. Code added to
    ''' this constructor that touches a control must therefore come after that call. Handles clauses
    ''' are attached to each field at the moment it is assigned.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base class is always disposed, even if disposing the container
        ' throws. Without it, the form's window handle and child controls could stay alive after
        ' such an exception.
        Try
            ' When disposing is False, the call comes from the finalizer, and other managed
            ' objects may already be finalized, so the container must not be touched. The Nothing
            ' check covers a form whose designer code never created a container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base class releases the child controls through the Controls collection. Only
            ' non-control components held in the container need the separate call above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance moves every Handles-wired
    ''' handler to it. Assigning Nothing detaches those handlers. Replace a control only through its
    ''' field so the handlers follow.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertMultipleProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOnlineHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuyTheVBNetToCConverterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlockProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutVBNetToCConverterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlMainNav As VbPowerPack.BlendPanel
    Friend WithEvents pnlBuyProgram As HighlightPanel.HighlightPanel
    Friend WithEvents pnlHelp As HighlightPanel.HighlightPanel
    Friend WithEvents pnlOptions As HighlightPanel.HighlightPanel
    Friend WithEvents pnlConvertMultipleProjects As HighlightPanel.HighlightPanel
    Friend WithEvents pnlConvertProject As HighlightPanel.HighlightPanel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLorneRexHomePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlMainHeader As VbPowerPack.BlendPanel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents llRegisterNow As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblCompanyPrompt As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredTo As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredToPrompt As System.Windows.Forms.Label
    Friend WithEvents lblLorneRexHeader As System.Windows.Forms.Label
    Friend WithEvents pnlBuy As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents llUnlock As System.Windows.Forms.LinkLabel
    Friend WithEvents llBuyNow As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlConvert As System.Windows.Forms.Panel
    Friend WithEvents llChangeConversionOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents llPickProjectToConvert As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlConvertMultiple As System.Windows.Forms.Panel
    Friend WithEvents llChangeConversionOptions1 As System.Windows.Forms.LinkLabel
    Friend WithEvents llConvertGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents pnlConversionOptions As System.Windows.Forms.Panel
    Friend WithEvents llChangeOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents pnlGetHelp As System.Windows.Forms.Panel
    Friend WithEvents llOpenOnlineHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents llHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents llHelpAskForHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblSelectAnOption As System.Windows.Forms.Label
    Friend WithEvents pbBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A HelpProvider is an extender: help text and keywords are stored per control on this
    ''' component, not on the controls themselves. Removing it drops the help settings of every
    ''' control that uses it.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents flpHighlightPanels As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblViewCode As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel9 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel12 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuOpenRecentlyConvertedProjects As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The recent-projects submenu has exactly five declared slots. Showing more entries needs more
    ''' items declared here.
    ''' </summary>
    Friend WithEvents Project1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Project2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Project3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Project4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Project5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAllConvertedProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlConvertSnippet As HighlightPanel.HighlightPanel
    Friend WithEvents pnlConvertSnippetDetails As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel13 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents llConvertSnippet As System.Windows.Forms.LinkLabel
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents llChangeSnippetConversionOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuConvertSnippet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditNoteTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditProblemTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCompilerErrorTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompactDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDatabaseLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateVbtocscleanmdbToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUseSqlServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUseSqlServerLocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUseSqlServerRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyAccessContentsToSqlServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetVersionTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetVersionsInstalledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Four fixed slots are declared for installed .NET versions. More versions than that need more
    ''' items here.
    ''' </summary>
    Friend WithEvents Version1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearAllRegistryEntries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartConversionClientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewExceptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvaluateTargetTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddVBFilesToAllVbtocsdllProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompileExecutablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler may update controls
    ''' directly. Ticks are delayed while the UI thread is busy, so the interval is a minimum
    ''' spacing, not a schedule.
    ''' </summary>
    Friend WithEvents tmrTrackerProcess As System.Windows.Forms.Timer

End Class
