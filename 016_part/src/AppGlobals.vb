''' <summary>
''' Holds process-wide state as public module fields that any code in the program can read and
''' overwrite: many Boolean flags, counters, strings, times and references to other objects. Nothing
''' here assigns a value after start, so each field keeps its language default until other code sets
''' it. The exception is the string arrays at the end, which their initializers fill once. No
''' locking guards these fields, so code that uses them from several threads must order its own
''' reads and writes.
''' </summary>
Public Module AppGlobals
    ''' <summary>
    ''' Strings start as Nothing until assigned, so reading a member such as Length before then
    ''' throws.
    ''' </summary>
    Public UserName As String
    Public IsFirstRun As Boolean
    Public IsDebugMode As Boolean
    Public IsVerbose As Boolean
    Public IsUpgradeNeeded As Boolean
    Public IsOffline As Boolean
    Public IsTrialMode As Boolean
    Public IsReadOnly As Boolean
    Public IsSilentMode As Boolean
    Public IsCompressed As Boolean
    Public IsEncrypted As Boolean
    Public IsRetryEnabled As Boolean
    Public IsAutoSave As Boolean
    Public IsLocked As Boolean
    Public IsModified As Boolean
    Public IsDirty As Boolean
    Public IsCancelled As Boolean
    Public IsValidated As Boolean
    Public IsInitialized As Boolean
    ''' <summary>
    ''' Object-typed fields like this one start as Nothing and hold references, so an assigned
    ''' object is shared by every reader of the field.
    ''' </summary>
    Public ThemeSettings As o.v
    Public LayoutSettings As o.w
    Public IsLoggingEnabled As Boolean
    Public IsSyncEnabled As Boolean
    Public IsPreviewMode As Boolean
    Public IsHiddenMode As Boolean
    Public IsCacheValid As Boolean
    Public IsNetworkAvailable As Boolean
    Public IsProxyUsed As Boolean
    Public IsUpdateChecked As Boolean
    Public IsMigrated As Boolean
    Public ProductName As String
    Public CompanyName As String
    Public InstallPath As String
    Public DataPath As String
    ''' <summary>
    ''' DateTime fields start at the structure's default value, not at the current time, until
    ''' something assigns them.
    ''' </summary>
    Public LastUpdateTime As DateTime
    Public StartTime As DateTime
    Public ExpiryTime As DateTime
    Public IsStartupComplete As Boolean
    Public IsShutdownRequested As Boolean
    Public RetryCount As Integer
    Public IsConnected As Boolean
    Public IsAuthenticated As Boolean
    Public CurrentSession As ai
    Public IsRefreshing As Boolean
    Public ApplicationContext As g
    Public ItemCount As Integer
    Public IsBusy As Boolean
    Public IsPaused As Boolean
    Public ErrorCount As Integer
    Public ErrorLog As i
    Public MaxRetries As Integer
    Public IsHealthy As Boolean
    Public LastError As String
    Public Locale As String
    Public IsNotificationsEnabled As Boolean
    Public IsAutoUpdate As Boolean
    Public IsTelemetryEnabled As Boolean
    Public UserProfile As k
    Public DatabaseContext As c
    Public IsSyncPending As Boolean
    Public IsExportReady As Boolean
    Public IsImportReady As Boolean
    Public IsLicenseValid As Boolean
    Public IsFeatureEnabled As Boolean
    Public IsDebugOverlay As Boolean
    Public Navigator As e
    Public Resources As q
    Public MessageBus As m
    Public IsSearchActive As Boolean
    Public IsFilterActive As Boolean
    Public CommandHandler As h
    Public ServerUrl As String
    Public ApiKey As String
    Public IsSecure As Boolean
    Public IsCompressionOn As Boolean
    Public IsLoggingOn As Boolean
    Public ClientId As String
    Public IsGuest As Boolean
    Public IsAdmin As Boolean
    Public ThemeName As String
    Public IsOnline As Boolean
    Public IsReconnecting As Boolean
    Public TempDirectory As String
    Private reservedText As String
    Public IsIndexed As Boolean
    Public IsSorted As Boolean
    Public IsFiltered As Boolean
    Public IsGrouped As Boolean
    Public PageSize As Integer
    Public IsMultiline As Boolean
    Public ReportBuilder As f
    Public IsDefaultCulture As Boolean
    Public IsRightToLeft As Boolean
    Public IsHighContrast As Boolean
    Public IsReduceMotion As Boolean
    ''' <summary>
    ''' All the array initializers run once, when the module is first touched, and each element is
    ''' the result of an aj.le call with the given number. The arrays are public and mutable, so
    ''' later code can replace an array or any of its elements.
    ''' </summary>
    Public SearchPathsPrimary As String() = New String() {aj.le(920644515), aj.le(920644494), aj.le(920644592), aj.le(920644406)}
    Public SearchPathsSecondary As String() = New String() {aj.le(920644469), aj.le(920644445)}
    Public ExtensionsNative As String() = New String() {aj.le(920644235), aj.le(920644240)}
    Public ExtensionsManaged As String() = New String() {aj.le(920644351), aj.le(920644132)}
    ''' <summary>
    ''' ReleaseMarkers, PreviewMarkers and BetaMarkers all end with the same aj.le argument, which
    ''' is also the first element of ExcludedNames.
    ''' </summary>
    Public ReleaseMarkers As String() = New String() {aj.le(920644144), aj.le(920644099), aj.le(920644202)}
    Public PreviewMarkers As String() = New String() {aj.le(920644220), aj.le(920644162), aj.le(920644202)}
    Public BetaMarkers As String() = New String() {aj.le(920644169), aj.le(920644185), aj.le(920644202)}
    Public ServiceMarkers As String() = New String() {aj.le(920644009), aj.le(920643973), aj.le(920643998), aj.le(920644073), aj.le(920644035), aj.le(920644049)}
    Public FallbackTokensA As String() = New String() {aj.le(920643875), aj.le(920643881), aj.le(920643900)}
    ''' <summary>
    ''' Built from the same three arguments in the same order as FallbackTokensA, yet it is a
    ''' separate array, so changing an element of one leaves the other as it was.
    ''' </summary>
    Public FallbackTokensB As String() = New String() {aj.le(920643875), aj.le(920643881), aj.le(920643900)}
    Public ArchiveTokens As String() = New String() {aj.le(920643871), aj.le(920643938), aj.le(920643933)}
    Public ExcludedNames As String() = New String() {aj.le(920644202), aj.le(920643771), aj.le(920643727), aj.le(920643814), aj.le(920643816), aj.le(920643836), aj.le(920643777)}
End Module
