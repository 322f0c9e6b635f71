' Defines ConverterSetting, an Integer-based enumeration of named settings with a number written
' out for every member. Each member's value comes from its own assignment and not from where it
' sits in the list. Members can therefore be regrouped freely, but renumbering one changes what
' that number means to any code that compares or converts it.
#Region " ConverterSetting Enumeration "

''' <summary>
''' Visual Basic accepts two members with the same value, so a new member needs a number not already
''' used here; if two shared one, converting that number back to a name could return either member.
''' </summary>
Public Enum ConverterSetting
    DevEnvPath = 1
    LicenseAgreed = 2
    Registered = 3
    ConvertIsNothing = 4
    ConvertChrFunction = 5
    ConvertLenFunction = 6
    ConvertUCaseFunction = 7
    ConvertLCaseFunction = 8
    ConvertLeftFunction = 9
    ConvertRightFunction = 10
    ConvertRTrimFunction = 11
    ConvertLTrimFunction = 12
    ConvertTrimFunction = 13
    ConvertMidFunction = 14
    ConvertReplaceFunction = 15
    ConvertSplitFunction = 16
    ConvertJoinFunction = 17
    ConvertMsgBoxFunction = 18
    PromptIfAlreadyConverted = 19
    ''' <summary>
    ''' No member is assigned 20, so the sequence jumps from 19 straight to 21 here.
    ''' </summary>
    AfterConvertingAction = 21
    ConvertUBoundFunction = 22
    ConvertLBoundFunction = 23
    ConvertIIFFunction = 24

    WithPropertyTempVar = 25
    WithMethodTempVar = 26
    WithVariableTempVar = 27
    WithUnknownTempVar = 28

    ConvertToPlusPlus = 29
    ConvertToMinusMinus = 30

    Name = 31
    OrganizationName = 32
    EmailAddress = 33
    RegistrationCode = 34
    LastUsageReported = 35
    InstallationDate = 36
    LatestUsage = 37

    CreateTempVarForRef = 38
    CommentOutDeadCode = 39

    CumulativeVBLines = 40
    ChangeByRefToByVal = 41

    PutNonStaticInitializersIntoConstructors = 42

    VBCrLfConversion = 43
    SupressMissingXmlComments = 44
    FileErrorAction = 45
    CumulativeCSLines = 46
    ConvertInStrFunction = 47

    PromptIfVisualStudioNotFound = 48


    NbrParallelProcesses = 49


    ''' <summary>
    ''' Values 50 through 55 are unassigned; numbering resumes at 56 after NbrParallelProcesses at
    ''' 49.
    ''' </summary>
    IndentCaseContents = 56
    IndentOpeningClosingBraces = 57
    IndentLabels = 58
    BracesInControlBlocks = 59
    OpeningBraceOnNewLineForTypes = 60
    OpeningBraceOnNewLineForMethods = 61
    OpeningBraceOnNewLineForControlBlocks = 62
    ElseOnNewLine = 63
    CatchOnNewLine = 64
    FinallyOnNewLine = 65
    CodeLayout = 66

    MinProblemSeverity = 67
    MinNoteSeverity = 68

    WarnConvertingHighSeverityProblems = 69
    WarnOpenCSharpProjectWithErrors = 70
    AfterCheckingForProblemsAction = 71

    ProjectAlreadyConvertedAction = 72

    IndentationChar = 73
    IndentationLength = 74
    IndentBlockContents = 75
    VbScriptText = 76
    CsScriptText = 77

    IndentCaseLabels = 78

    DatabaseLocation = 79
    ClientPathToExecutable = 80
    ClientCopyExecutablesIfChanged = 81


    IsSqlServer = 82
    DefaultTargetFolder = 83

    ShowProjectConversionOptionsScreen = 84

    ConvertLinkedFilesToNonLinked = 85
    LinkedFileTargetFolder = 86

    ScriptFixCompilerErrors = 87
    ScriptIsAspNet = 88
    ''' <summary>
    ''' ScriptVersion takes 90 although it is declared before StringReplacements at 89, because the
    ''' explicit values decide and declaration order does not.
    ''' </summary>
    ScriptVersion = 90

    StringReplacements = 89

    AlwaysInitializeVariables = 91
    DetectUnitializedVariables = 92

    RespondToCS0165 = 93

    FixCompilerErrors = 94

    CompilerPasses = 95

    LogTargetTypes = 96

    FileEncoding = 97
    DetectBom = 98

    IsSqlServerLocal = 99

    UseDynamicKeyword = 100

    HonorVBLineContinuations = 101

    ''' <summary>
    ''' 102 is the highest value in use, so 103 is the next free number above every member.
    ''' </summary>
    UseOriginalConvertedLineIfError = 102
End Enum

#End Region
