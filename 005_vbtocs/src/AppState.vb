''' <summary>
''' Holds application-wide state as public module fields that any code in the program can read and
''' overwrite directly, with no accessors or change tracking in between. Fields without initializers
''' start at their type defaults: flags are False, counts are zero, strings and object references
''' are Nothing, and dates hold the minimum Date value until other code assigns them. The string
''' arrays are filled once, when the module is first used, and serve as fixed tables of labels.
''' </summary>
Public Module AppState

    Public DefaultTheme As String
    Public IsDarkMode As Boolean
    Public ShowToolbar As Boolean
    Public ShowStatusBar As Boolean
    Public AutoSave As Boolean
    Public EnableLogging As Boolean
    Public ConfirmExit As Boolean
    Public ShowLineNumbers As Boolean
    Public WordWrap As Boolean
    Public SpellCheck As Boolean
    Public UseSystemFonts As Boolean
    Public ShowHiddenItems As Boolean
    Public ConfirmDelete As Boolean
    Public PlaySounds As Boolean
    Public ShowTooltips As Boolean
    Public CheckUpdates As Boolean
    Public StartMinimized As Boolean
    Public RememberWindow As Boolean
    Public ReopenLastFile As Boolean
    ''' <summary>
    ''' This stays Nothing until assigned, so code that reads it must not assume a section has been
    ''' loaded.
    ''' </summary>
    Public ActiveConfig As VisualStudioVersions.ConfigSection
    Public ActiveConfigWriter As VisualStudioVersions.ConfigWriter
    Public IsLoaded As Boolean
    Public IsDirty As Boolean
    Public IsReadOnly As Boolean
    Public IsLocked As Boolean
    Public IsOnline As Boolean
    Public IsSyncing As Boolean
    Public IsPaused As Boolean
    Public IsRecording As Boolean
    Public IsInitialized As Boolean
    Public UserName As String
    Public DisplayName As String
    Public ServerAddress As String
    Public FilePath As String
    Public LastSaved As Date
    Public LastLoaded As Date
    Public LastChecked As Date
    Public HasChanges As Boolean
    Public HasErrors As Boolean
    Public RetryCount As Integer
    Public IsBusy As Boolean
    Public IsConnected As Boolean
    Public View As ViewState
    Public IsFocused As Boolean
    Public CurrentSession As Session
    Public TimeoutSeconds As Integer
    Public IsActive As Boolean
    Public IsEnabled As Boolean
    Public MaxItems As Integer
    Public Cache As CacheStore
    Public PageSize As Integer
    Public IsHidden As Boolean
    Public Theme As String
    Public Language As String
    Public ShowSplash As Boolean
    Public IsFirstRun As Boolean
    Public IsUpgrade As Boolean
    Public CurrentProfile As BraceStyle
    Public Layout As IndentStyle
    Public IsMaximized As Boolean
    Public IsMinimized As Boolean
    Public IsTopmost As Boolean
    Public IsCompact As Boolean
    Public IsSearching As Boolean
    Public IsFiltered As Boolean
    Public ThemeOptions As ViewMode

    Public Sidebar As SidebarSettings
    Public Toolbar As ToolbarSettings
    Public IsSorted As Boolean
    Public IsGrouped As Boolean
    Public Shortcuts As ShortcutMap
    Public ExportFolder As String
    Public ImportFolder As String
    Public ShowPreview As Boolean
    Public AllowDrop As Boolean
    Public ConfirmOverwrite As Boolean
    Public BackupFolder As String
    Public CompressBackups As Boolean
    Public EncryptBackups As Boolean
    Public LogFolder As String
    Public VerboseLogging As Boolean
    Public TraceEnabled As Boolean
    Public StartupPath As String
    Public IsAuthenticated As Boolean
    Public RememberLogin As Boolean
    Public UseProxy As Boolean
    Public ProxyEnabled As Boolean
    Public ProxyPort As Integer
    Public UseSsl As Boolean
    Public Navigation As NavigationState
    Public ShowBreadcrumbs As Boolean
    Public ShowRibbon As Boolean
    Public CompactRibbon As Boolean
    Public ShowTabs As Boolean

    ''' <summary>
    ''' Array elements are public and mutable, so changing an entry changes it for every reader of
    ''' the table.
    ''' </summary>
    Public PrimaryLabels() As String = {"ce", "CS", "MP", "MSCS"}
    ''' <summary>
    ''' These entries are computed from character codes when the module initializes, so they cannot
    ''' be used where a constant expression is required.
    ''' </summary>
    Public SearchLabels() As String = {Chr(48), ChrW(20000)}

    Public DateLabels() As String = {"VB.NET", "C#"}
    Public TimeLabels() As String = {ChrW(830), Chr(83)}
    ''' <summary>
    ''' ErrorMessages, WarningMessages and InfoMessages each have three entries ending in "All", so
    ''' an index that is valid for one is valid for the others.
    ''' </summary>
    Public ErrorMessages() As String = {"Standar conversion", "GETs / SETs", "All"}
    Public WarningMessages() As String = {"no class change", "class", "All"}
    ''' <summary>
    ''' "All" appears twice here, so searching this table by value returns index 1 and never index
    ''' 2.
    ''' </summary>
    Public InfoMessages() As String = {"Nothing", "All", "All"}

    Public MenuItemLabels() As String = {"RO", "Before execute", "After execute", "Check each character", "WEb", "Computer path to app"}

    ''' <summary>
    ''' ButtonLabels and DialogButtonLabels hold the same three values in separate arrays, so
    ''' editing one does not change the other.
    ''' </summary>
    Public ButtonLabels() As String = {"No", "Yes", "analyse"}
    Public DialogButtonLabels() As String = {"No", "Yes", "analyse"}
    Public StatusLabels() As String = {"one to one", "group to one", "group to group"}


    ''' <summary>
    ''' This table has seven entries, mixing literal text with entries built from character codes.
    ''' </summary>
    Public TooltipTexts() As String = {"All", ChrW(816), ChrW(832), "A67", "Diff16", "BOTH", "None"}

End Module
