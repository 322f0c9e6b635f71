''' <summary>
''' Holds program-wide state as public fields of a module, so any code in the project can read or
''' change them without passing them along. Flags, strings, counters, dates and object references
''' get no initializer, so each starts at its type's default (False, 0, Nothing or Date.MinValue)
''' until other code assigns it. The keyword arrays at the end are the only fields filled here: each
''' element is the result of a StringDecoder.Decode call, run when the module's fields are first
''' initialized.
''' </summary>
Public Module Globals
    Public _applicationTitle As String
    Public _showWarnings As Boolean
    Public _isVerbose As Boolean
    Public _useCache As Boolean
    Public _isInteractive As Boolean
    Public _allowOverwrite As Boolean
    Public _isEnabled As Boolean
    Public _ignoreErrors As Boolean
    Public _keepTemporaryFiles As Boolean
    Public _skipValidation As Boolean
    Public _autoRefresh As Boolean
    Public _logToFile As Boolean
    Public _checkUpdates As Boolean
    Public _promptOnExit As Boolean
    Public _strictMode As Boolean
    Public _dryRun As Boolean
    Public _confirmActions As Boolean
    Public _compressOutput As Boolean
    Public _useDefaultPaths As Boolean
    ''' <summary>
    ''' Neither VisualStudioDetection options field is assigned here, so readers must wait for other
    ''' code to set them.
    ''' </summary>
    Public _primaryOptions As VisualStudioDetection.ReaderSettings
    Public _secondaryOptions As VisualStudioDetection.ReaderOptions
    Public _hideDetails As Boolean
    Public _showProgress As Boolean
    Public _expandPaths As Boolean
    Public _recursiveSearch As Boolean
    Public _followLinks As Boolean
    Public _preserveTimestamps As Boolean
    Public _overrideDefaults As Boolean
    Public _readOnlyMode As Boolean
    Public _quietMode As Boolean
    Public _basePath As String
    Public _outputPath As String
    Public _tempPath As String
    Public _logPath As String
    ''' <summary>
    ''' All three dates stay at Date.MinValue until assigned, so a span computed between them before
    ''' then measures from that minimum.
    ''' </summary>
    Public _startTime As Date
    Public _lastRunTime As Date
    Public _endTime As Date
    Public _hasErrors As Boolean
    Public _hasWarnings As Boolean
    ''' <summary>
    ''' Like _maxItems, _depthLimit and _counter, this starts at 0, so code that uses any of them as
    ''' a limit sees zero until it is set.
    ''' </summary>
    Public _retryCount As Integer
    Public _isLoaded As Boolean
    Public _isSaved As Boolean
    ''' <summary>
    ''' As with the other object-typed fields here, nothing is created at declaration; the value
    ''' stays unset until other code assigns it.
    ''' </summary>
    Public _currentProject As ConfigRecord
    Public _isDirty As Boolean
    Public _currentSolution As ProjectCache
    Public _maxItems As Integer
    Public _canEdit As Boolean
    Public _canDelete As Boolean
    Public _selectedIndex As Integer
    Public _activeReader As TextWriterHelper
    Public _depthLimit As Integer
    Public _isBusy As Boolean
    Public _userName As String
    Public _machineName As String
    Public _isAdmin As Boolean
    Public _isOffline As Boolean
    Public _isTrusted As Boolean
    Public _currentConfig As FileFilter
    Public _currentCache As ParserState
    Public _flagDq As Boolean
    Public _flagDr As Boolean
    Public _flagDs As Boolean
    Public _flagDt As Boolean
    Public _flagDu As Boolean
    Public _flagDv As Boolean
    Public _currentWriter As Entry
    Public _currentFilter As Logger
    Public _currentParser As Reporter
    Public _flagDz As Boolean
    Public _flagEa As Boolean
    Public _currentHandler As Handler
    Public _stringEc As String
    Public _stringEd As String
    Public _flagEe As Boolean
    Public _flagEf As Boolean
    Public _flagEg As Boolean
    Public _stringEh As String
    Public _flagEi As Boolean
    Public _flagEj As Boolean
    Public _stringEk As String
    Public _flagEl As Boolean
    Public _flagEm As Boolean
    Public _stringEn As String
    ''' <summary>
    ''' Unlike every other field here, this one is Private, so only code inside Globals can read or
    ''' write it.
    ''' </summary>
    Private _stringEo As String
    Public _flagEp As Boolean
    Public _flagEq As Boolean
    Public _flagEr As Boolean
    Public _flagEs As Boolean
    Public _counter As Integer
    Public _flagEu As Boolean
    Public _currentLogger As Formatter
    Public _flagEw As Boolean
    Public _flagEx As Boolean
    Public _flagEy As Boolean
    Public _flagEz As Boolean

    ''' <summary>
    ''' Decode runs once per element, in the order listed, when the module initializes; if a call
    ''' throws, the exception surfaces as a TypeInitializationException on first use of Globals.
    ''' </summary>
    Public _keywordsA() As String = {StringDecoder.Decode(-47607767), StringDecoder.Decode(-47607804), StringDecoder.Decode(-47607686), StringDecoder.Decode(-47607620)}
    Public _keywordsB() As String = {StringDecoder.Decode(-47607553), StringDecoder.Decode(-47607593)}
    Public _keywordsC() As String = {StringDecoder.Decode(-47607551), StringDecoder.Decode(-47607526)}
    Public _keywordsD() As String = {StringDecoder.Decode(-47607435), StringDecoder.Decode(-47607378)}
    Public _keywordsE() As String = {StringDecoder.Decode(-47607366), StringDecoder.Decode(-47607415), StringDecoder.Decode(-47607328)}
    ''' <summary>
    ''' _keywordsE, _keywordsF and _keywordsG all end with Decode(-47607328), so their last elements
    ''' hold the same value.
    ''' </summary>
    Public _keywordsF() As String = {StringDecoder.Decode(-47607306), StringDecoder.Decode(-47607352), StringDecoder.Decode(-47607328)}
    Public _keywordsG() As String = {StringDecoder.Decode(-47607357), StringDecoder.Decode(-47607341), StringDecoder.Decode(-47607328)}
    Public _keywordsH() As String = {StringDecoder.Decode(-47607261), StringDecoder.Decode(-47607281), StringDecoder.Decode(-47607276), StringDecoder.Decode(-47607197), StringDecoder.Decode(-47607223), StringDecoder.Decode(-47607205)}
    ''' <summary>
    ''' _keywordsI and _keywordsJ are built from identical arguments, so their contents match, yet
    ''' they are separate arrays and a change to one element does not reach the other.
    ''' </summary>
    Public _keywordsI() As String = {StringDecoder.Decode(-47607127), StringDecoder.Decode(-47607133), StringDecoder.Decode(-47607114)}
    Public _keywordsJ() As String = {StringDecoder.Decode(-47607127), StringDecoder.Decode(-47607133), StringDecoder.Decode(-47607114)}
    Public _keywordsK() As String = {StringDecoder.Decode(-47607147), StringDecoder.Decode(-47607064), StringDecoder.Decode(-47607081)}
    ''' <summary>
    ''' The longest array, with seven elements; its first element repeats Decode(-47607328), the
    ''' value that ends _keywordsE, _keywordsF and _keywordsG.
    ''' </summary>
    Public _keywordsL() As String = {StringDecoder.Decode(-47607328), StringDecoder.Decode(-47606991), StringDecoder.Decode(-47607035), StringDecoder.Decode(-47606932), StringDecoder.Decode(-47606942), StringDecoder.Decode(-47606922), StringDecoder.Decode(-47606965)}
End Module
