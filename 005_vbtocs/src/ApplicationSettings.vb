''' <summary>
''' Program-wide settings. Each stored setting is kept with GetSetting/SaveSetting under
''' AppName, section "Settings", keyed by its ConverterSetting number, so a changed setting
''' survives a restart. Settings without a ConverterSetting number live only for the run.
''' </summary>
Public Module ApplicationSettings

    ''' <summary>
    ''' Every stored value is read, written and cleared under this one section, so renaming it would
    ''' leave all earlier stored values unreachable, and every setting would start again from its
    ''' initializer.
    ''' </summary>
    Private Const SETTINGS_SECTION As String = "Settings"

    ' Program and registration
    Public DevEnvPath As String = ""
    ''' <summary>
    ''' Each Boolean here is written by SaveSettings as the text CStr gives, "True" or "False".
    ''' ReadBoolean turns that text back into the value.
    ''' </summary>
    Public LicenseAgreed As Boolean = False
    Public Registered As Boolean = False
    Public RegistrationName As String = ""
    Public OrganizationName As String = ""
    Public EmailAddress As String = ""
    Public RegistrationCode As String = ""
    Public LastUsageReported As String = ""
    Public InstallationDate As String = ""
    Public LatestUsage As String = ""
    ''' <summary>
    ''' The two line counters are Long and go through ReadLong, so a stored count above
    ''' Integer.MaxValue still loads instead of falling back to the default.
    ''' </summary>
    Public CumulativeVBLines As Long = 0
    Public CumulativeCSLines As Long = 0

    ' Conversion of VB functions
    Public ConvertIsNothing As Boolean = True
    Public ConvertChrFunction As Boolean = True
    Public ConvertLenFunction As Boolean = True
    Public ConvertUCaseFunction As Boolean = True
    Public ConvertLCaseFunction As Boolean = True
    Public ConvertLeftFunction As Boolean = True
    Public ConvertRightFunction As Boolean = True
    Public ConvertRTrimFunction As Boolean = True
    Public ConvertLTrimFunction As Boolean = True
    Public ConvertTrimFunction As Boolean = True
    Public ConvertMidFunction As Boolean = True
    Public ConvertReplaceFunction As Boolean = True
    Public ConvertSplitFunction As Boolean = True
    Public ConvertJoinFunction As Boolean = True
    Public ConvertMsgBoxFunction As Boolean = True
    Public ConvertUBoundFunction As Boolean = True
    Public ConvertLBoundFunction As Boolean = True
    Public ConvertIIFFunction As Boolean = True
    Public ConvertInStrFunction As Boolean = True

    ' Conversion options
    Public WithPropertyTempVar As Boolean = True
    Public WithMethodTempVar As Boolean = True
    Public WithVariableTempVar As Boolean = False
    Public WithUnknownTempVar As Boolean = True
    Public ConvertToPlusPlus As Boolean = True
    Public ConvertToMinusMinus As Boolean = True
    Public CreateTempVarForRef As Boolean = True
    Public CommentOutDeadCode As Boolean = True
    Public ChangeByRefToByVal As Boolean = False
    Public PutNonStaticInitializersIntoConstructors As Boolean = True
    ''' <summary>
    ''' This is a plain Integer code whose meaning is not set here. It is stored as its decimal
    ''' text, so a saved value can come back as any Integer.
    ''' </summary>
    Public VBCrLfConversion As Integer = 0
    Public SupressMissingXmlComments As Boolean = True
    Public ConvertLinkedFilesToNonLinked As Boolean = False
    Public LinkedFileTargetFolder As String = ""
    Public AlwaysInitializeVariables As Boolean = False
    Public DetectUnitializedVariables As Boolean = True
    Public RespondToCS0165 As Boolean = True
    Public FixCompilerErrors As Boolean = True
    ''' <summary>
    ''' This starts at 3 passes and can be replaced by a stored value. No range check is done here,
    ''' so zero or a negative number loads as it is.
    ''' </summary>
    Public CompilerPasses As Integer = 3
    Public LogTargetTypes As Boolean = False
    Public FileEncoding As Integer = 0
    Public DetectBom As Boolean = True
    Public UseDynamicKeyword As Boolean = False
    Public HonorVBLineContinuations As Boolean = False
    Public UseOriginalConvertedLineIfError As Boolean = False
    ''' <summary>
    ''' This holds one replacement per line, separated by vbCrLf. GetStringReplacements parses it
    ''' and SetStringReplacements rebuilds it, so code should go through those two methods rather
    ''' than edit the text.
    ''' </summary>
    Public StringReplacements As String = ""
    Public DefaultTargetFolder As String = ""

    ' Screens and prompts
    Public PromptIfAlreadyConverted As Boolean = True
    Public PromptIfVisualStudioNotFound As Boolean = True
    Public ShowProjectConversionOptionsScreen As Boolean = True
    ''' <summary>
    ''' This is an index into AfterConvertingOptions. GetAfterConvertingOption maps any out-of-range
    ''' number to the first option without changing this field.
    ''' </summary>
    Public AfterConvertingAction As Integer = 0
    Public FileErrorAction As Integer = 0
    Public MinProblemSeverity As Integer = 4
    Public MinNoteSeverity As Integer = 4
    Public WarnConvertingHighSeverityProblems As Boolean = True
    Public WarnOpenCSharpProjectWithErrors As Boolean = True
    ''' <summary>
    ''' This is an index into AfterCheckingOptions. It is checked against that array's length only
    ''' when GetAfterCheckingOption reads it.
    ''' </summary>
    Public AfterCheckingForProblemsAction As Integer = 0
    Public ProjectAlreadyConvertedAction As Integer = 0
    ''' <summary>
    ''' The default is the machine's processor count, taken when the module initializes.
    ''' LoadSettings replaces it with a stored value whenever one exists, even on a machine with a
    ''' different number of processors.
    ''' </summary>
    Public NbrParallelProcesses As Integer = Environment.ProcessorCount

    ' Layout of the C# code
    Public IndentCaseContents As Boolean = True
    Public IndentOpeningClosingBraces As Boolean = False
    ''' <summary>
    ''' The three enum-typed layout settings are stored as their integer values, through CInt in
    ''' SaveSettings and CType in LoadSettings.
    ''' </summary>
    Public IndentLabels As IndentLabelsType = IndentLabelsType.One_Less_Than_Current
    Public BracesInControlBlocks As BracesInControlBlocksType = BracesInControlBlocksType.Always
    Public OpeningBraceOnNewLineForTypes As Boolean = True
    Public OpeningBraceOnNewLineForMethods As Boolean = True
    Public OpeningBraceOnNewLineForControlBlocks As Boolean = True
    Public ElseOnNewLine As Boolean = True
    Public CatchOnNewLine As Boolean = True
    Public FinallyOnNewLine As Boolean = True
    Public CodeLayout As Integer = 0
    Public IndentationChar As IndentationCharType = IndentationCharType.Spaces
    Public IndentationLength As Integer = 4
    Public IndentBlockContents As Boolean = True
    Public IndentCaseLabels As Boolean = True

    ' Snippet converter
    Public VbScriptText As String = ""
    Public CsScriptText As String = ""
    Public ScriptFixCompilerErrors As Boolean = False
    Public ScriptIsAspNet As Boolean = False
    ''' <summary>
    ''' A value of -1 means no version has been chosen. TargetVersion returns "" for any negative
    ''' number and writes -1 back when given a text it cannot map.
    ''' </summary>
    Public ScriptVersion As Integer = -1

    ' Database and clients
    Public DatabaseLocation As String = ""
    Public IsSqlServer As Boolean = False
    Public IsSqlServerLocal As Boolean = False
    Public ClientPathToExecutable As String = ""
    Public ClientCopyExecutablesIfChanged As Boolean = True

    ' Not stored: they hold for this run only.
    Public ConvertToShortCircuitBoolean As Boolean = False
    Public LogDiagnostics As Boolean = False
    Public DiagnosticsBaseFileName As String = ""

    ''' <summary>
    ''' Called once at program start, before anything reads a setting.
    ''' </summary>
    Public Sub InitializeSettings()
        ' Any failure while loading goes to HandleException instead of stopping start-up. Fields
        ' not yet read by then keep their initializer values.
        Try
            LoadSettings()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every stored setting; a setting never stored keeps its current value.
    ''' </summary>
    Public Sub LoadSettings()
        ' Each read passes the field's current value as the default. A key that was never stored
        ' therefore leaves the field as it was, at its initializer on the first run. If an
        ' exception occurs partway through, the fields read before it hold stored values and the
        ' rest keep their old ones.
        Try
            DevEnvPath = ReadString(ConverterSetting.DevEnvPath, DevEnvPath)
            LicenseAgreed = ReadBoolean(ConverterSetting.LicenseAgreed, LicenseAgreed)
            Registered = ReadBoolean(ConverterSetting.Registered, Registered)
            ' The key used here is ConverterSetting.Name, not a RegistrationName member.
            ' SaveSettings uses the same key, and both sides must change together.
            RegistrationName = ReadString(ConverterSetting.Name, RegistrationName)
            OrganizationName = ReadString(ConverterSetting.OrganizationName, OrganizationName)
            EmailAddress = ReadString(ConverterSetting.EmailAddress, EmailAddress)
            RegistrationCode = ReadString(ConverterSetting.RegistrationCode, RegistrationCode)
            LastUsageReported = ReadString(ConverterSetting.LastUsageReported, LastUsageReported)
            InstallationDate = ReadString(ConverterSetting.InstallationDate, InstallationDate)
            LatestUsage = ReadString(ConverterSetting.LatestUsage, LatestUsage)
            CumulativeVBLines = ReadLong(ConverterSetting.CumulativeVBLines, CumulativeVBLines)
            CumulativeCSLines = ReadLong(ConverterSetting.CumulativeCSLines, CumulativeCSLines)

            ConvertIsNothing = ReadBoolean(ConverterSetting.ConvertIsNothing, ConvertIsNothing)
            ConvertChrFunction = ReadBoolean(ConverterSetting.ConvertChrFunction, ConvertChrFunction)
            ConvertLenFunction = ReadBoolean(ConverterSetting.ConvertLenFunction, ConvertLenFunction)
            ConvertUCaseFunction = ReadBoolean(ConverterSetting.ConvertUCaseFunction, ConvertUCaseFunction)
            ConvertLCaseFunction = ReadBoolean(ConverterSetting.ConvertLCaseFunction, ConvertLCaseFunction)
            ConvertLeftFunction = ReadBoolean(ConverterSetting.ConvertLeftFunction, ConvertLeftFunction)
            ConvertRightFunction = ReadBoolean(ConverterSetting.ConvertRightFunction, ConvertRightFunction)
            ConvertRTrimFunction = ReadBoolean(ConverterSetting.ConvertRTrimFunction, ConvertRTrimFunction)
            ConvertLTrimFunction = ReadBoolean(ConverterSetting.ConvertLTrimFunction, ConvertLTrimFunction)
            ConvertTrimFunction = ReadBoolean(ConverterSetting.ConvertTrimFunction, ConvertTrimFunction)
            ConvertMidFunction = ReadBoolean(ConverterSetting.ConvertMidFunction, ConvertMidFunction)
            ConvertReplaceFunction = ReadBoolean(ConverterSetting.ConvertReplaceFunction, ConvertReplaceFunction)
            ConvertSplitFunction = ReadBoolean(ConverterSetting.ConvertSplitFunction, ConvertSplitFunction)
            ConvertJoinFunction = ReadBoolean(ConverterSetting.ConvertJoinFunction, ConvertJoinFunction)
            ConvertMsgBoxFunction = ReadBoolean(ConverterSetting.ConvertMsgBoxFunction, ConvertMsgBoxFunction)
            ConvertUBoundFunction = ReadBoolean(ConverterSetting.ConvertUBoundFunction, ConvertUBoundFunction)
            ConvertLBoundFunction = ReadBoolean(ConverterSetting.ConvertLBoundFunction, ConvertLBoundFunction)
            ConvertIIFFunction = ReadBoolean(ConverterSetting.ConvertIIFFunction, ConvertIIFFunction)
            ConvertInStrFunction = ReadBoolean(ConverterSetting.ConvertInStrFunction, ConvertInStrFunction)

            WithPropertyTempVar = ReadBoolean(ConverterSetting.WithPropertyTempVar, WithPropertyTempVar)
            WithMethodTempVar = ReadBoolean(ConverterSetting.WithMethodTempVar, WithMethodTempVar)
            WithVariableTempVar = ReadBoolean(ConverterSetting.WithVariableTempVar, WithVariableTempVar)
            WithUnknownTempVar = ReadBoolean(ConverterSetting.WithUnknownTempVar, WithUnknownTempVar)
            ConvertToPlusPlus = ReadBoolean(ConverterSetting.ConvertToPlusPlus, ConvertToPlusPlus)
            ConvertToMinusMinus = ReadBoolean(ConverterSetting.ConvertToMinusMinus, ConvertToMinusMinus)
            CreateTempVarForRef = ReadBoolean(ConverterSetting.CreateTempVarForRef, CreateTempVarForRef)
            CommentOutDeadCode = ReadBoolean(ConverterSetting.CommentOutDeadCode, CommentOutDeadCode)
            ChangeByRefToByVal = ReadBoolean(ConverterSetting.ChangeByRefToByVal, ChangeByRefToByVal)
            PutNonStaticInitializersIntoConstructors = ReadBoolean(ConverterSetting.PutNonStaticInitializersIntoConstructors, PutNonStaticInitializersIntoConstructors)
            VBCrLfConversion = ReadInteger(ConverterSetting.VBCrLfConversion, VBCrLfConversion)
            SupressMissingXmlComments = ReadBoolean(ConverterSetting.SupressMissingXmlComments, SupressMissingXmlComments)
            ConvertLinkedFilesToNonLinked = ReadBoolean(ConverterSetting.ConvertLinkedFilesToNonLinked, ConvertLinkedFilesToNonLinked)
            LinkedFileTargetFolder = ReadString(ConverterSetting.LinkedFileTargetFolder, LinkedFileTargetFolder)
            AlwaysInitializeVariables = ReadBoolean(ConverterSetting.AlwaysInitializeVariables, AlwaysInitializeVariables)
            DetectUnitializedVariables = ReadBoolean(ConverterSetting.DetectUnitializedVariables, DetectUnitializedVariables)
            RespondToCS0165 = ReadBoolean(ConverterSetting.RespondToCS0165, RespondToCS0165)
            FixCompilerErrors = ReadBoolean(ConverterSetting.FixCompilerErrors, FixCompilerErrors)
            CompilerPasses = ReadInteger(ConverterSetting.CompilerPasses, CompilerPasses)
            LogTargetTypes = ReadBoolean(ConverterSetting.LogTargetTypes, LogTargetTypes)
            FileEncoding = ReadInteger(ConverterSetting.FileEncoding, FileEncoding)
            DetectBom = ReadBoolean(ConverterSetting.DetectBom, DetectBom)
            UseDynamicKeyword = ReadBoolean(ConverterSetting.UseDynamicKeyword, UseDynamicKeyword)
            HonorVBLineContinuations = ReadBoolean(ConverterSetting.HonorVBLineContinuations, HonorVBLineContinuations)
            UseOriginalConvertedLineIfError = ReadBoolean(ConverterSetting.UseOriginalConvertedLineIfError, UseOriginalConvertedLineIfError)
            StringReplacements = ReadString(ConverterSetting.StringReplacements, StringReplacements)
            DefaultTargetFolder = ReadString(ConverterSetting.DefaultTargetFolder, DefaultTargetFolder)

            PromptIfAlreadyConverted = ReadBoolean(ConverterSetting.PromptIfAlreadyConverted, PromptIfAlreadyConverted)
            PromptIfVisualStudioNotFound = ReadBoolean(ConverterSetting.PromptIfVisualStudioNotFound, PromptIfVisualStudioNotFound)
            ShowProjectConversionOptionsScreen = ReadBoolean(ConverterSetting.ShowProjectConversionOptionsScreen, ShowProjectConversionOptionsScreen)
            AfterConvertingAction = ReadInteger(ConverterSetting.AfterConvertingAction, AfterConvertingAction)
            FileErrorAction = ReadInteger(ConverterSetting.FileErrorAction, FileErrorAction)
            MinProblemSeverity = ReadInteger(ConverterSetting.MinProblemSeverity, MinProblemSeverity)
            MinNoteSeverity = ReadInteger(ConverterSetting.MinNoteSeverity, MinNoteSeverity)
            WarnConvertingHighSeverityProblems = ReadBoolean(ConverterSetting.WarnConvertingHighSeverityProblems, WarnConvertingHighSeverityProblems)
            WarnOpenCSharpProjectWithErrors = ReadBoolean(ConverterSetting.WarnOpenCSharpProjectWithErrors, WarnOpenCSharpProjectWithErrors)
            AfterCheckingForProblemsAction = ReadInteger(ConverterSetting.AfterCheckingForProblemsAction, AfterCheckingForProblemsAction)
            ProjectAlreadyConvertedAction = ReadInteger(ConverterSetting.ProjectAlreadyConvertedAction, ProjectAlreadyConvertedAction)
            NbrParallelProcesses = ReadInteger(ConverterSetting.NbrParallelProcesses, NbrParallelProcesses)

            IndentCaseContents = ReadBoolean(ConverterSetting.IndentCaseContents, IndentCaseContents)
            IndentOpeningClosingBraces = ReadBoolean(ConverterSetting.IndentOpeningClosingBraces, IndentOpeningClosingBraces)
            ' CType does not check the number it converts. A stored integer that matches no
            ' IndentLabelsType member still becomes that enum value. The same holds for
            ' BracesInControlBlocks and IndentationChar below.
            IndentLabels = CType(ReadInteger(ConverterSetting.IndentLabels, IndentLabels), IndentLabelsType)
            BracesInControlBlocks = CType(ReadInteger(ConverterSetting.BracesInControlBlocks, BracesInControlBlocks), BracesInControlBlocksType)
            OpeningBraceOnNewLineForTypes = ReadBoolean(ConverterSetting.OpeningBraceOnNewLineForTypes, OpeningBraceOnNewLineForTypes)
            OpeningBraceOnNewLineForMethods = ReadBoolean(ConverterSetting.OpeningBraceOnNewLineForMethods, OpeningBraceOnNewLineForMethods)
            OpeningBraceOnNewLineForControlBlocks = ReadBoolean(ConverterSetting.OpeningBraceOnNewLineForControlBlocks, OpeningBraceOnNewLineForControlBlocks)
            ElseOnNewLine = ReadBoolean(ConverterSetting.ElseOnNewLine, ElseOnNewLine)
            CatchOnNewLine = ReadBoolean(ConverterSetting.CatchOnNewLine, CatchOnNewLine)
            FinallyOnNewLine = ReadBoolean(ConverterSetting.FinallyOnNewLine, FinallyOnNewLine)
            CodeLayout = ReadInteger(ConverterSetting.CodeLayout, CodeLayout)
            IndentationChar = CType(ReadInteger(ConverterSetting.IndentationChar, IndentationChar), IndentationCharType)
            IndentationLength = ReadInteger(ConverterSetting.IndentationLength, IndentationLength)
            IndentBlockContents = ReadBoolean(ConverterSetting.IndentBlockContents, IndentBlockContents)
            IndentCaseLabels = ReadBoolean(ConverterSetting.IndentCaseLabels, IndentCaseLabels)

            VbScriptText = ReadString(ConverterSetting.VbScriptText, VbScriptText)
            CsScriptText = ReadString(ConverterSetting.CsScriptText, CsScriptText)
            ScriptFixCompilerErrors = ReadBoolean(ConverterSetting.ScriptFixCompilerErrors, ScriptFixCompilerErrors)
            ScriptIsAspNet = ReadBoolean(ConverterSetting.ScriptIsAspNet, ScriptIsAspNet)
            ScriptVersion = ReadInteger(ConverterSetting.ScriptVersion, ScriptVersion)

            DatabaseLocation = ReadString(ConverterSetting.DatabaseLocation, DatabaseLocation)
            IsSqlServer = ReadBoolean(ConverterSetting.IsSqlServer, IsSqlServer)
            IsSqlServerLocal = ReadBoolean(ConverterSetting.IsSqlServerLocal, IsSqlServerLocal)
            ClientPathToExecutable = ReadString(ConverterSetting.ClientPathToExecutable, ClientPathToExecutable)
            ClientCopyExecutablesIfChanged = ReadBoolean(ConverterSetting.ClientCopyExecutablesIfChanged, ClientCopyExecutablesIfChanged)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores every setting that has a ConverterSetting number.
    ''' </summary>
    Public Sub SaveSettings()
        ' Each line here must use the same ConverterSetting key as its read in LoadSettings. A
        ' setting added to only one of the two methods is either never restored or never kept. If
        ' a write fails, the remaining settings are not written on this call.
        Try
            WriteSetting(ConverterSetting.DevEnvPath, DevEnvPath)
            WriteSetting(ConverterSetting.LicenseAgreed, LicenseAgreed)
            WriteSetting(ConverterSetting.Registered, Registered)
            ' RegistrationName is stored under ConverterSetting.Name, matching the read in
            ' LoadSettings.
            WriteSetting(ConverterSetting.Name, RegistrationName)
            WriteSetting(ConverterSetting.OrganizationName, OrganizationName)
            WriteSetting(ConverterSetting.EmailAddress, EmailAddress)
            WriteSetting(ConverterSetting.RegistrationCode, RegistrationCode)
            WriteSetting(ConverterSetting.LastUsageReported, LastUsageReported)
            WriteSetting(ConverterSetting.InstallationDate, InstallationDate)
            WriteSetting(ConverterSetting.LatestUsage, LatestUsage)
            ' CStr turns the Long counter into digits without group separators, which
            ' Long.TryParse in ReadLong accepts.
            WriteSetting(ConverterSetting.CumulativeVBLines, CumulativeVBLines)
            WriteSetting(ConverterSetting.CumulativeCSLines, CumulativeCSLines)

            WriteSetting(ConverterSetting.ConvertIsNothing, ConvertIsNothing)
            WriteSetting(ConverterSetting.ConvertChrFunction, ConvertChrFunction)
            WriteSetting(ConverterSetting.ConvertLenFunction, ConvertLenFunction)
            WriteSetting(ConverterSetting.ConvertUCaseFunction, ConvertUCaseFunction)
            WriteSetting(ConverterSetting.ConvertLCaseFunction, ConvertLCaseFunction)
            WriteSetting(ConverterSetting.ConvertLeftFunction, ConvertLeftFunction)
            WriteSetting(ConverterSetting.ConvertRightFunction, ConvertRightFunction)
            WriteSetting(ConverterSetting.ConvertRTrimFunction, ConvertRTrimFunction)
            WriteSetting(ConverterSetting.ConvertLTrimFunction, ConvertLTrimFunction)
            WriteSetting(ConverterSetting.ConvertTrimFunction, ConvertTrimFunction)
            WriteSetting(ConverterSetting.ConvertMidFunction, ConvertMidFunction)
            WriteSetting(ConverterSetting.ConvertReplaceFunction, ConvertReplaceFunction)
            WriteSetting(ConverterSetting.ConvertSplitFunction, ConvertSplitFunction)
            WriteSetting(ConverterSetting.ConvertJoinFunction, ConvertJoinFunction)
            WriteSetting(ConverterSetting.ConvertMsgBoxFunction, ConvertMsgBoxFunction)
            WriteSetting(ConverterSetting.ConvertUBoundFunction, ConvertUBoundFunction)
            WriteSetting(ConverterSetting.ConvertLBoundFunction, ConvertLBoundFunction)
            WriteSetting(ConverterSetting.ConvertIIFFunction, ConvertIIFFunction)
            WriteSetting(ConverterSetting.ConvertInStrFunction, ConvertInStrFunction)

            WriteSetting(ConverterSetting.WithPropertyTempVar, WithPropertyTempVar)
            WriteSetting(ConverterSetting.WithMethodTempVar, WithMethodTempVar)
            WriteSetting(ConverterSetting.WithVariableTempVar, WithVariableTempVar)
            WriteSetting(ConverterSetting.WithUnknownTempVar, WithUnknownTempVar)
            WriteSetting(ConverterSetting.ConvertToPlusPlus, ConvertToPlusPlus)
            WriteSetting(ConverterSetting.ConvertToMinusMinus, ConvertToMinusMinus)
            WriteSetting(ConverterSetting.CreateTempVarForRef, CreateTempVarForRef)
            WriteSetting(ConverterSetting.CommentOutDeadCode, CommentOutDeadCode)
            WriteSetting(ConverterSetting.ChangeByRefToByVal, ChangeByRefToByVal)
            WriteSetting(ConverterSetting.PutNonStaticInitializersIntoConstructors, PutNonStaticInitializersIntoConstructors)
            WriteSetting(ConverterSetting.VBCrLfConversion, VBCrLfConversion)
            WriteSetting(ConverterSetting.SupressMissingXmlComments, SupressMissingXmlComments)
            WriteSetting(ConverterSetting.ConvertLinkedFilesToNonLinked, ConvertLinkedFilesToNonLinked)
            WriteSetting(ConverterSetting.LinkedFileTargetFolder, LinkedFileTargetFolder)
            WriteSetting(ConverterSetting.AlwaysInitializeVariables, AlwaysInitializeVariables)
            WriteSetting(ConverterSetting.DetectUnitializedVariables, DetectUnitializedVariables)
            WriteSetting(ConverterSetting.RespondToCS0165, RespondToCS0165)
            WriteSetting(ConverterSetting.FixCompilerErrors, FixCompilerErrors)
            WriteSetting(ConverterSetting.CompilerPasses, CompilerPasses)
            WriteSetting(ConverterSetting.LogTargetTypes, LogTargetTypes)
            WriteSetting(ConverterSetting.FileEncoding, FileEncoding)
            WriteSetting(ConverterSetting.DetectBom, DetectBom)
            WriteSetting(ConverterSetting.UseDynamicKeyword, UseDynamicKeyword)
            WriteSetting(ConverterSetting.HonorVBLineContinuations, HonorVBLineContinuations)
            WriteSetting(ConverterSetting.UseOriginalConvertedLineIfError, UseOriginalConvertedLineIfError)
            WriteSetting(ConverterSetting.StringReplacements, StringReplacements)
            WriteSetting(ConverterSetting.DefaultTargetFolder, DefaultTargetFolder)

            WriteSetting(ConverterSetting.PromptIfAlreadyConverted, PromptIfAlreadyConverted)
            WriteSetting(ConverterSetting.PromptIfVisualStudioNotFound, PromptIfVisualStudioNotFound)
            WriteSetting(ConverterSetting.ShowProjectConversionOptionsScreen, ShowProjectConversionOptionsScreen)
            WriteSetting(ConverterSetting.AfterConvertingAction, AfterConvertingAction)
            WriteSetting(ConverterSetting.FileErrorAction, FileErrorAction)
            WriteSetting(ConverterSetting.MinProblemSeverity, MinProblemSeverity)
            WriteSetting(ConverterSetting.MinNoteSeverity, MinNoteSeverity)
            WriteSetting(ConverterSetting.WarnConvertingHighSeverityProblems, WarnConvertingHighSeverityProblems)
            WriteSetting(ConverterSetting.WarnOpenCSharpProjectWithErrors, WarnOpenCSharpProjectWithErrors)
            WriteSetting(ConverterSetting.AfterCheckingForProblemsAction, AfterCheckingForProblemsAction)
            WriteSetting(ConverterSetting.ProjectAlreadyConvertedAction, ProjectAlreadyConvertedAction)
            WriteSetting(ConverterSetting.NbrParallelProcesses, NbrParallelProcesses)

            WriteSetting(ConverterSetting.IndentCaseContents, IndentCaseContents)
            WriteSetting(ConverterSetting.IndentOpeningClosingBraces, IndentOpeningClosingBraces)
            ' CInt makes the stored text the enum's number, which ReadInteger can parse back with
            ' Integer.TryParse before LoadSettings applies CType.
            WriteSetting(ConverterSetting.IndentLabels, CInt(IndentLabels))
            WriteSetting(ConverterSetting.BracesInControlBlocks, CInt(BracesInControlBlocks))
            WriteSetting(ConverterSetting.OpeningBraceOnNewLineForTypes, OpeningBraceOnNewLineForTypes)
            WriteSetting(ConverterSetting.OpeningBraceOnNewLineForMethods, OpeningBraceOnNewLineForMethods)
            WriteSetting(ConverterSetting.OpeningBraceOnNewLineForControlBlocks, OpeningBraceOnNewLineForControlBlocks)
            WriteSetting(ConverterSetting.ElseOnNewLine, ElseOnNewLine)
            WriteSetting(ConverterSetting.CatchOnNewLine, CatchOnNewLine)
            WriteSetting(ConverterSetting.FinallyOnNewLine, FinallyOnNewLine)
            WriteSetting(ConverterSetting.CodeLayout, CodeLayout)
            WriteSetting(ConverterSetting.IndentationChar, CInt(IndentationChar))
            WriteSetting(ConverterSetting.IndentationLength, IndentationLength)
            WriteSetting(ConverterSetting.IndentBlockContents, IndentBlockContents)
            WriteSetting(ConverterSetting.IndentCaseLabels, IndentCaseLabels)

            WriteSetting(ConverterSetting.VbScriptText, VbScriptText)
            WriteSetting(ConverterSetting.CsScriptText, CsScriptText)
            WriteSetting(ConverterSetting.ScriptFixCompilerErrors, ScriptFixCompilerErrors)
            WriteSetting(ConverterSetting.ScriptIsAspNet, ScriptIsAspNet)
            WriteSetting(ConverterSetting.ScriptVersion, ScriptVersion)

            WriteSetting(ConverterSetting.DatabaseLocation, DatabaseLocation)
            WriteSetting(ConverterSetting.IsSqlServer, IsSqlServer)
            WriteSetting(ConverterSetting.IsSqlServerLocal, IsSqlServerLocal)
            WriteSetting(ConverterSetting.ClientPathToExecutable, ClientPathToExecutable)
            WriteSetting(ConverterSetting.ClientCopyExecutablesIfChanged, ClientCopyExecutablesIfChanged)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The active string replacements for VB code (the StringReplacements setting holds one
    ''' replacement a line).
    ''' </summary>
    Public Function HasVBStringReplacements() As Boolean
        ' This parses the whole StringReplacements text again on each call. It returns True on the
        ' first entry that is active, has a VbCs value and is a VB replacement, and returns False
        ' when there are no entries at all.
        For Each sr As StringReplacement In GetStringReplacements()
            If sr.IsActive AndAlso sr.VbCs IsNot Nothing AndAlso sr.IsVBReplacement Then Return True
        Next
        Return False
    End Function

    Public Function GetStringReplacements() As List(Of StringReplacement)
        Dim result As New List(Of StringReplacement)
        ' A Nothing value yields an empty list instead of passing Nothing to Split.
        If StringReplacements Is Nothing Then Return result
        ' Only vbCrLf separates entries, so a bare line feed stays inside one entry's text. Empty
        ' parts are skipped. For example, "a" vbCrLf vbCrLf "b" splits into three parts but gives
        ' two entries, and "" gives none.
        For Each line As String In Split(StringReplacements, vbCrLf)
            If line <> "" Then
                result.Add(New StringReplacement(line))
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Each entry's ToString becomes one line. Lines are joined with vbCrLf and there is no
    ''' trailing separator, so an empty sequence gives "". The new text stays in memory until
    ''' SaveSettings stores it.
    ''' </summary>
    Public Sub SetStringReplacements(ByVal replacements As IEnumerable(Of StringReplacement))
        Dim sb As New System.Text.StringBuilder
        For Each sr As StringReplacement In replacements
            ' The separator is added only before the second and later entries, so there is no
            ' empty line at the start.
            If sb.Length > 0 Then sb.Append(vbCrLf)
            sb.Append(sr.ToString)
        Next
        StringReplacements = sb.ToString
    End Sub

    ''' <summary>
    ''' The date the program last ran, kept in the LatestUsage setting; Date.MinValue when never
    ''' stored.
    ''' </summary>
    Public Property LastRunDate() As Date
        Get
            ' The text must match LAST_RUN_DATE_FORMAT exactly under the invariant culture. Text
            ' in any other layout, a culture-formatted date for example, or an empty string,
            ' yields Date.MinValue, the same as never stored.
            Dim result As Date
            If LatestUsage IsNot Nothing AndAlso Date.TryParseExact(LatestUsage, LAST_RUN_DATE_FORMAT, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, result) Then
                Return result
            End If
            Return Date.MinValue
        End Get
        Set(ByVal value As Date)
            ' The fixed format keeps whole seconds only, so reading back a value set with
            ' milliseconds returns it without them. The change reaches the store only when
            ' SaveSettings runs.
            LatestUsage = value.ToString(LAST_RUN_DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
        End Set
    End Property

    ''' <summary>
    ''' LastRunDate uses this format both to write and to parse. Changing it makes every date stored
    ''' in the old layout read as Date.MinValue.
    ''' </summary>
    Private Const LAST_RUN_DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Deletes every stored setting of the program; the settings in memory stay as they are.
    ''' </summary>
    Public Sub ClearSettings()
        ' GetAllSettings returns Nothing when the section has no entries. Checking it first avoids
        ' calling DeleteSetting when there is nothing to delete. DeleteSetting with only AppName
        ' removes every section under the program's name, not just SETTINGS_SECTION. Since memory
        ' is left unchanged, a later SaveSettings writes all current values back.
        Try
            If GetAllSettings(ModCommon.AppName, SETTINGS_SECTION) IsNot Nothing Then
                DeleteSetting(ModCommon.AppName)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The key is the decimal number of the enum member, so a member with value 12 is stored as
    ''' "12". Renaming a ConverterSetting member keeps its stored value, but renumbering one
    ''' detaches it.
    ''' </summary>
    Private Function SettingKey(ByVal id As ConverterSetting) As String
        Return CStr(CInt(id))
    End Function

    ''' <summary>
    ''' GetSetting returns defaultValue when the key is absent, which is what lets every typed
    ''' reader fall back to the caller's value.
    ''' </summary>
    Private Function ReadString(ByVal id As ConverterSetting, ByVal defaultValue As String) As String
        Return GetSetting(ModCommon.AppName, SETTINGS_SECTION, SettingKey(id), defaultValue)
    End Function

    ''' <summary>
    ''' The default goes to GetSetting as "True" or "False", so a missing key parses back to the
    ''' same Boolean. Numeric text is also accepted: "0" gives False, and "1" or "-1" give True. Any
    ''' other text, such as "yes", gives defaultValue.
    ''' </summary>
    Private Function ReadBoolean(ByVal id As ConverterSetting, ByVal defaultValue As Boolean) As Boolean
        Dim s As String = ReadString(id, CStr(defaultValue))
        Dim result As Boolean
        If Boolean.TryParse(s, result) Then Return result
        If IsNumeric(s) Then Return CDbl(s) <> 0
        Return defaultValue
    End Function

    ''' <summary>
    ''' Text that Integer.TryParse rejects gives defaultValue. This includes "3.5" and a number
    ''' outside the Integer range.
    ''' </summary>
    Private Function ReadInteger(ByVal id As ConverterSetting, ByVal defaultValue As Integer) As Integer
        Dim s As String = ReadString(id, CStr(defaultValue))
        Dim result As Integer
        If Integer.TryParse(s, result) Then Return result
        Return defaultValue
    End Function

    ''' <summary>
    ''' This works like ReadInteger, but over the Long range, for the cumulative line counters.
    ''' </summary>
    Private Function ReadLong(ByVal id As ConverterSetting, ByVal defaultValue As Long) As Long
        Dim s As String = ReadString(id, CStr(defaultValue))
        Dim result As Long
        If Long.TryParse(s, result) Then Return result
        Return defaultValue
    End Function

    ''' <summary>
    ''' The value arrives as Object, so Booleans, Integers, Longs and Strings all go through CStr.
    ''' Nothing is stored as "", which ReadBoolean and ReadInteger then treat as unparsable and
    ''' replace with the caller's default.
    ''' </summary>
    Private Sub WriteSetting(ByVal id As ConverterSetting, ByVal value As Object)
        Dim s As String = ""
        If value IsNot Nothing Then s = CStr(value)
        ' SaveSetting writes to the store immediately. There is no batching, so each call in
        ' SaveSettings is its own write.
        SaveSetting(ModCommon.AppName, SETTINGS_SECTION, SettingKey(id), s)
    End Sub

    ''' <summary>
    ''' The choices of what to do when a check for problems ends, in the order of ConvertMode (the
    ''' values of AfterCheckingForProblemsAction).
    ''' </summary>
    Public ReadOnly Property AfterCheckingOptions() As String()
        Get
            ' Enum.GetNames returns the names sorted by their values. The stored number is used as
            ' a position in this array, so it equals a ConvertMode value only while those values
            ' run 0, 1, 2 and so on without gaps.
            Return [Enum].GetNames(GetType(ConvertMode))
        End Get
    End Property

    Public Function GetAfterCheckingOption() As String
        Dim options() As String = AfterCheckingOptions
        ' A negative or too-large stored number shows as the first option. The field itself is
        ' left as it is.
        If AfterCheckingForProblemsAction < 0 OrElse AfterCheckingForProblemsAction >= options.Length Then Return options(0)
        Return options(AfterCheckingForProblemsAction)
    End Function

    ''' <summary>
    ''' Stores the choice with this text; a text that is none of AfterCheckingOptions changes nothing.
    ''' </summary>
    Public Sub SetAfterCheckingOption(ByVal optionText As String)
        ' Array.IndexOf matches the whole text exactly and is case-sensitive. A text that differs
        ' only in case is ignored.
        Dim index As Integer = Array.IndexOf(AfterCheckingOptions, optionText)
        If index >= 0 Then AfterCheckingForProblemsAction = index
    End Sub

    ''' <summary>
    ''' The Visual Studio version a snippet is converted for, as the snippet window shows it ("VS2010");
    ''' "" when none was chosen yet. Kept as ScriptVersion.
    ''' </summary>
    Public Property TargetVersion() As String
        Get
            ' Any negative ScriptVersion, not just -1, reads as no choice.
            If ScriptVersion < 0 Then Return ""
            Return "VS" & VisualStudioVersionToString(CType(ScriptVersion, VisualStudioVersionEnum))
        End Get
        Set(ByVal value As String)
            ' A text that VisualStudioVersionFromString maps to Undetermined resets the choice to
            ' -1. Any other version is kept as its enum number.
            Dim version As VisualStudioVersionEnum = VisualStudioVersionFromString(value)
            If version = VisualStudioVersionEnum.Undetermined Then
                ScriptVersion = -1
            Else
                ScriptVersion = CInt(version)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads one stored setting into value (defaultValue when it was never stored), so a value another
    ''' process saved (the converter's CsScriptText) is seen.
    ''' </summary>
    Public Sub AccessSetting(ByVal id As ConverterSetting, ByVal defaultValue As Boolean, ByRef value As Boolean)
        ' This reads straight from the store and does not touch the module's fields. A value
        ' another process saved therefore shows up here even though the matching field still holds
        ' what LoadSettings read.
        value = ReadBoolean(id, defaultValue)
    End Sub

    Public Sub AccessSetting(ByVal id As ConverterSetting, ByVal defaultValue As String, ByRef value As String)
        ' This is the String form of the direct read. GetSetting returns defaultValue when the key
        ' is absent.
        value = ReadString(id, defaultValue)
    End Sub

    ''' <summary>
    ''' Stores one setting at once.
    ''' </summary>
    Public Sub AccessSetting(ByVal id As ConverterSetting, ByVal value As String)
        ' This writes to the store at once and leaves the matching field unchanged. A later
        ' SaveSettings writes the field's value over it for any setting SaveSettings covers.
        WriteSetting(id, value)
    End Sub

    ''' <summary>
    ''' The choices of what to do when a conversion ends, in the order of ConfigWriter (the values of
    ''' AfterConvertingAction).
    ''' </summary>
    Public ReadOnly Property AfterConvertingOptions() As String()
        Get
            ' Positions in this array are the values of AfterConvertingAction. As with
            ' AfterCheckingOptions, the names come sorted by their ConfigWriter values.
            Return [Enum].GetNames(GetType(ConfigWriter))
        End Get
    End Property

    Public Function GetAfterConvertingOption() As String
        Dim options() As String = AfterConvertingOptions
        ' An out-of-range AfterConvertingAction shows as the first option, and the field is not
        ' changed.
        If AfterConvertingAction < 0 OrElse AfterConvertingAction >= options.Length Then Return options(0)
        Return options(AfterConvertingAction)
    End Function

    ''' <summary>
    ''' Stores the choice with this text; a text that is none of AfterConvertingOptions changes nothing.
    ''' </summary>
    Public Sub SetAfterConvertingOption(ByVal optionText As String)
        ' Only an exact, case-sensitive match against AfterConvertingOptions changes
        ' AfterConvertingAction. Like other field changes, it is kept only after SaveSettings.
        Dim index As Integer = Array.IndexOf(AfterConvertingOptions, optionText)
        If index >= 0 Then AfterConvertingAction = index
    End Sub

End Module

''' <summary>
''' These numbers are what the store holds for IndentLabels, so changing a member's value changes
''' how settings that are already stored are read.
''' </summary>
Public Enum IndentLabelsType
    Do_Not_Indent = 0
    Indent_Normally = 1
    One_Less_Than_Current = 2
End Enum

''' <summary>
''' IndentationChar is stored as these numbers. A stored number with no member here still loads
''' through CType.
''' </summary>
Public Enum IndentationCharType
    Spaces = 0
    Tabs = 1
End Enum

''' <summary>
''' BracesInControlBlocks is kept as these numbers. Always, value 0, is also the field's
''' initializer.
''' </summary>
Public Enum BracesInControlBlocksType
    Always = 0
    When_Necessary = 1
End Enum

''' <summary>
''' Values of the ProjectAlreadyConvertedAction setting: what to do when a project to convert was
''' converted before (the entries of the already-converted combo boxes, in this order).
''' </summary>
Public Enum ProjectAlreadyConvertedActionType
    ''' <summary>
    ''' ProjectAlreadyConvertedAction is kept as a plain Integer. These values only line up with it
    ''' while their numbers stay 0 to 2.
    ''' </summary>
    Prompt_how_to_proceed = 0
    Automatically_show_previous_conversion_results = 1
    Automatically_convert_again = 2
End Enum
