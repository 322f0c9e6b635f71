' Window that holds the state of a run over several projects, each keyed by an integer id and
' paired with a VisualStudioVersionEnum value in _projectVersions. Both data-taking constructors
' first chain to the parameterless one, so the designer controls exist before anything uses them.
' They then fill _projectVersions either from a caller's dictionary or from a project group
' lookup. Counters, per-id dictionaries and the running Process are instance fields, while the
' reconvert flags and the last progress time are Shared across instances.
Partial Public Class frmConvertingMultipleProjects
    Inherits Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTrialLimitExceeded As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlCompilerErrors As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlConverting As System.Windows.Forms.Panel
    Friend WithEvents lblEstimatedTimeLeft As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlNoCompilerErrors As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblProjectsSuccessful As System.Windows.Forms.Label
    Friend WithEvents lblProjectsWithErrors As System.Windows.Forms.Label
    Friend WithEvents lblProjectsExceedingTrialLimitation As System.Windows.Forms.Label
    Friend WithEvents lblProjectsExceedingTrialPrompt As System.Windows.Forms.Label
    Friend WithEvents lblProjectNo As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts as True, unlike the other Boolean flags below, which all start as False.
    ''' </summary>
    Private _isInitialized As Boolean = True
    Private _startTime As Date
    ''' <summary>
    ''' Has no initializer, so it stays Nothing when only the parameterless constructor runs, and
    ''' only the two data-taking constructors assign it.
    ''' </summary>
    Private _projectVersions As Dictionary(Of Integer, VisualStudioVersionEnum)
    Private _processedProjectCount As Integer = 0
    Private _successfulProjectCount As Integer = 0
    Private _projectsWithErrorsCount As Integer = 0
    Private _errorCount As Integer = 0
    Private _completedCount As Integer = 0
    Private _killCount As Integer = 0
    ''' <summary>
    ''' These three counters have no initializer, but as Integers they still start at 0, the same as
    ''' the explicitly zeroed counters above.
    ''' </summary>
    Private _totalCount As Integer
    Private _currentProjectId As Integer
    Private _csLinesInErrorCount As Integer
    Private _multipleProjectsForm As frmMultipleProjects
    Private _runningProcess As Process
    ''' <summary>
    ''' Created at declaration, so every constructor leaves these collections empty but not Nothing.
    ''' This one maps each version to a list of ids, the reverse direction of _projectVersions.
    ''' </summary>
    Private _pendingIdsByVersion As New Dictionary(Of VisualStudioVersionEnum, List(Of Integer))
    Private _instanceVersions As New Dictionary(Of Integer, VisualStudioVersionEnum)
    Private _attemptCounts As New Dictionary(Of Integer, Integer)
    Private _isAborted As Boolean = False
    Private _itemsByProcessId As New Dictionary(Of Integer, ListViewItem)
    Private _isCompleted As Boolean = False
    Private _hasCriticalError As Boolean = False
    Private _isFinished As Boolean = False
    Private _projectRecordsById As New Dictionary(Of Integer, ConversionState)
    Private _pendingMessages As New Dictionary(Of Integer, PendingMessage)

    ''' <summary>
    ''' Shared, so a value set by one form instance is still there for the next. Only the
    ''' project-group constructor resets ReconvertProjectsWithErrors, and nothing shown resets
    ''' ReconvertVBProjectsWithErrors.
    ''' </summary>
    Public Shared ReconvertProjectsWithErrors As Boolean = False
    Public Shared ReconvertVBProjectsWithErrors As Boolean = False
    ''' <summary>
    ''' A Shared initializer runs once, when the class is first used, not once per form, so this
    ''' holds that moment until something assigns it.
    ''' </summary>
    Private Shared _lastProgressUpdate As Date = Now

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal projects As Dictionary(Of Integer, VisualStudioVersionEnum), ByVal frmMultipleProjects As frmMultipleProjects)
        ' Me.New() has to run first because it calls InitializeComponent, which creates the
        ' controls passed to SetLanguageName below. Before that call they are Nothing.
        Me.New()
        modVbtocs.SetLanguageName(StopConversionLinkLabel)
        modVbtocs.SetLanguageName(llKillProcesses)
        modVbtocs.SetLanguageName(llPurchase)
        modVbtocs.SetLanguageName(llBuy)
        modVbtocs.SetLanguageName(llLocks)
        modVbtocs.SetLanguageName(llExceptions)
        modVbtocs.SetLanguageName(llReconvertProjectsWithErrors)
        ' Keeps a reference to the caller's dictionary rather than a copy, so changes made through
        ' either reference are seen by both.
        _projectVersions = projects
        _multipleProjectsForm = frmMultipleProjects
    End Sub

    ''' <summary>
    ''' Opens the form for a saved project group. Unlike the other constructor, it leaves
    ''' _multipleProjectsForm as Nothing and does not call SetLanguageName.
    ''' </summary>
    Public Sub New(ByVal projectGroupId As Integer)
        Me.New()
        ' The group id is used only for this lookup and is not stored in any field.
        _projectVersions = ModDatabaseCommon.GetProjectsInProjectGroup(projectGroupId)
        ReconvertProjectsWithErrors = False
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips the container when Dispose is called with disposing False or when _components is
        ' Nothing. MyBase.Dispose still runs on every path.
        If disposing AndAlso Not _components Is Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
