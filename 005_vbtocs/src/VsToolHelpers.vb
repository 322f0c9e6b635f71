' Shared module-level helpers. They work out which VS20xx toolset version a project file belongs
' to, find installed toolsets and framework versions in the registry, and supply file, path, XML
' and search-and-replace utilities. State lives in public module fields. DetectInstalledVersions
' fills the VsPath fields that GetInstallPath and BuildSetupProcess read, LoadNetFrameworkRegistry
' fills the framework flags and NetFrameworkList, and ReadInstalledVersionEntries fills the
' Primary and Secondary path fields. Version, severity and priority results are cached in
' Hashtables for the life of the process. Search-and-replace runs from the Process* entry points
' through ProcessString, ReplaceMatches and FindMatches, and IsValidMatch filters each hit.
' DetectInstalledVersions clears NetFrameworkList, so LoadNetFrameworkRegistry must run after it
' for the list to survive.
Imports System.Xml
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Partial Public Module VsToolHelpers
    ''' <summary>
    ''' Set by DetectProductEdition from the running assembly's full name; it stays 0 when no
    ''' pattern matches.
    ''' </summary>
    Public Edition As ProductEdition
    ''' <summary>
    ''' Framework flags that LoadNetFrameworkRegistry sets to True when a matching registry subkey
    ''' is found; that method never sets them back to False.
    ''' </summary>
    Public HasDotNet11 As Boolean
    Public HasDotNet20 As Boolean
    Public HasDotNet35 As Boolean
    Public HasDotNet40 As Boolean
    ''' <summary>
    ''' Requires the 4.0 subkey plus an install subkey whose value matches a pattern; when set,
    ''' LoadNetFrameworkRegistry appends an extra marker to NetFrameworkList.
    ''' </summary>
    Public HasDotNet40Full As Boolean
    Public HasDotNet451 As Boolean
    ''' <summary>
    ''' Display text listing the framework versions found, built by LoadNetFrameworkRegistry and
    ''' emptied again by DetectInstalledVersions.
    ''' </summary>
    Public NetFrameworkList As String
    ''' <summary>
    ''' Server paths read from the registry by DetectInstalledVersions. Until that runs they are
    ''' Nothing, which VB's = operator treats as equal to String.Empty, so BuildSetupProcess sees no
    ''' install.
    ''' </summary>
    Public VsPath2003 As String
    Public VsPath2005 As String
    Public VsPath2008 As String
    Public VsPath2010 As String
    Public VsPath2012 As String
    Public VsPath2013 As String
    ''' <summary>
    ''' Concatenated names of every version whose VsPath field came back non-empty, appended in
    ''' ascending version order.
    ''' </summary>
    Public InstalledVersionNames As String
    ''' <summary>
    ''' Built lazily from ReservedNameList by GetReservedNameTable, or replaced outright through
    ''' SetReservedNameTable.
    ''' </summary>
    Private ReservedNameCache As Hashtable

    Public Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    ''' <summary>
    ''' Folder name that GetWorkDirectory inserts into the per-user work directory path.
    ''' </summary>
    Public AppFolderName As String = StringTable.GetString(2089300628)
    Public WaitTimeoutMs As Integer = 2000
    Public RetryLimit As Integer = 15
    ''' <summary>
    ''' Kept as the inverse of AppSettings.DebugMode by UpdateDebugFlag; False until that runs.
    ''' </summary>
    Public IsReleaseBuild As Boolean = False
    Public PrimaryKeyName As String = StringTable.GetString(2089300617)
    Public SecondaryKeyName As String = StringTable.GetString(2089294011)
    ''' <summary>
    ''' The only characters TrimWhitespace removes: codes 9 to 13, 32 and 160. Any other Unicode
    ''' space character stays in place.
    ''' </summary>
    Public WhitespaceChars As Char() = {Chr(9), Chr(10), Chr(11), Chr(12), Chr(13), Chr(32), Chr(160)}
    Public TempFileSuffix As String = StringTable.GetString(2089300732)
    Public IsInitialized As Boolean = False
    Public ListSeparator As String = StringTable.GetString(2089300703)

    ''' <summary>
    ''' Filled by ReadInstalledVersionEntries, which puts a scope match in the Primary field and
    ''' anything else in the Secondary field. They stay empty when no matching file is found.
    ''' </summary>
    Public PrimaryIdePath As String = String.Empty
    Public PrimaryLibPath As String = String.Empty
    Public PrimaryIncludePath As String = String.Empty
    Public PrimaryBinPath As String = String.Empty
    Public PrimaryToolsPath As String = String.Empty
    Public PrimaryRefPath As String = String.Empty
    Public SecondaryIdePath As String = String.Empty
    Public SecondaryLibPath As String = String.Empty
    Public SecondaryIncludePath As String = String.Empty
    Public SecondaryBinPath As String = String.Empty
    Public SecondaryToolsPath As String = String.Empty
    Public SecondaryRefPath As String = String.Empty

    ''' <summary>
    ''' Source for the reserved-name lookup table. Entries must be distinct, because
    ''' GetReservedNameTable loads them with Hashtable.Add, which throws on a duplicate key.
    ''' </summary>
    Public ReservedNameList() As String = New String() {
        StringTable.GetString(2089300794), StringTable.GetString(2089411738), StringTable.GetString(2089300779), StringTable.GetString(2089300768),
        StringTable.GetString(2089374109), StringTable.GetString(2089300757), StringTable.GetString(2089373997), StringTable.GetString(2089373986),
        StringTable.GetString(2089300746), StringTable.GetString(2089300863), StringTable.GetString(2089374009), StringTable.GetString(2089300849),
        StringTable.GetString(2089300837), StringTable.GetString(2089300822), StringTable.GetString(2089300808), StringTable.GetString(2089300922),
        StringTable.GetString(2089374075), StringTable.GetString(2089300907), StringTable.GetString(2089373869), StringTable.GetString(2089374066),
        StringTable.GetString(2089373959), StringTable.GetString(2089300894), StringTable.GetString(2089300879), StringTable.GetString(2089300866),
        StringTable.GetString(2089374055), StringTable.GetString(2089300982), StringTable.GetString(2089300970), StringTable.GetString(2089374041),
        StringTable.GetString(2089373829), StringTable.GetString(2089374220), StringTable.GetString(2089373850), StringTable.GetString(2089300958),
        StringTable.GetString(2089300943), StringTable.GetString(2089300934), StringTable.GetString(2089374031), StringTable.GetString(2089303100),
        StringTable.GetString(2089303085), StringTable.GetString(2089374143), StringTable.GetString(2089303076), StringTable.GetString(2089373917),
        StringTable.GetString(2089303065), StringTable.GetString(2089303055), StringTable.GetString(2089303044), StringTable.GetString(2089303159),
        StringTable.GetString(2089303144), StringTable.GetString(2089303134), StringTable.GetString(2089303119), StringTable.GetString(2089303106),
        StringTable.GetString(2089303220), StringTable.GetString(2089303204), StringTable.GetString(2089303191), StringTable.GetString(2089303176),
        StringTable.GetString(2089373943), StringTable.GetString(2089303294), StringTable.GetString(2089303282), StringTable.GetString(2089303269),
        StringTable.GetString(2089303257), StringTable.GetString(2089303244), StringTable.GetString(2089303355), StringTable.GetString(2089303342),
        StringTable.GetString(2089374132), StringTable.GetString(2089373930), StringTable.GetString(2089303329), StringTable.GetString(2089303318),
        StringTable.GetString(2089303306), StringTable.GetString(2089374119), StringTable.GetString(2089303423), StringTable.GetString(2089303410),
        StringTable.GetString(2089303399), StringTable.GetString(2089303387), StringTable.GetString(2089303371), StringTable.GetString(2089303486),
        StringTable.GetString(2089373841), StringTable.GetString(2089303473), StringTable.GetString(2089303459), StringTable.GetString(2089303448),
        StringTable.GetString(2089374097)
        }

    ''' <summary>
    ''' Per-path and per-kind result caches. They are filled on first lookup and never cleared here,
    ''' so later changes to a project file or to the database are not seen while the process runs.
    ''' </summary>
    Private VersionCache As Hashtable = New Hashtable
    Private PriorityCache As Hashtable = New Hashtable
    Private SeverityCache As Hashtable = New Hashtable
    ''' <summary>
    ''' One-entry cache for IsKnownDirectory. It holds the last directory found to exist or the last
    ''' one created by CreateDirectorySafe.
    ''' </summary>
    Private LastDirectory As String = String.Empty

    ''' <summary>
    ''' Builds the table on the first call and returns the same instance afterwards. The stored
    ''' value 0 is only a placeholder, since lookups test key presence alone. With the default
    ''' Hashtable comparer, string keys match case-sensitively.
    ''' </summary>
    Public Function GetReservedNameTable() As Hashtable
        If ReservedNameCache Is Nothing Then
            ReservedNameCache = New Hashtable

            For Each Str As String In ReservedNameList
                ReservedNameCache.Add(Str, 0)
            Next

        End If
        Return ReservedNameCache
    End Function

    ''' <summary>
    ''' Replaces the cached table outright. Passing Nothing makes the next GetReservedNameTable call
    ''' rebuild the table from ReservedNameList.
    ''' </summary>
    Public Sub SetReservedNameTable(ht As Hashtable)
        ReservedNameCache = ht
    End Sub

    Public Function IsReservedName(Str As String) As Boolean
        ' The Nothing guard is needed because Hashtable.Contains throws ArgumentNullException for
        ' a null key.
        If Str Is Nothing Then Return False
        Return GetReservedNameTable.Contains(Str)
    End Function

#Region " VS versions "

    ''' <summary>
    ''' Combines two sources: text markers inside the project file, and the highest version a
    ''' SolutionScanner reports for the nearest marker file in the project's folder or its parents.
    ''' The result is cached by the exact path string. Any exception is shown and yields
    ''' Undetermined, which is not cached.
    ''' </summary>
    Public Function DetectVersionFromProject(ByVal BinFullPath As String) As VisualStudioVersionEnum
        Try
            If BinFullPath Is Nothing Then Return VisualStudioVersionEnum.Undetermined
            If VersionCache.Contains(BinFullPath) Then
                Return CType(VersionCache(BinFullPath), VisualStudioVersionEnum)
            End If

            Dim BinTxt As String = String.Empty
            Dim DetVsVer As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined

            Dim BinDir As String = IO.Path.GetDirectoryName(BinFullPath)

            Dim NetFrameWorkVerInst As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined

            ' Walks upward from the project's folder. An empty result leaves the scanner-side
            ' version Undetermined.
            Dim NetFrameWorkVerInstPath As String = FindFirstFileInParents(BinDir)
            If NetFrameWorkVerInstPath <> String.Empty Then
                Dim FwVerInst As New SolutionScanner(NetFrameWorkVerInstPath)
                NetFrameWorkVerInst = FwVerInst.GetHighestVersion()
            End If

            ' A missing file leaves the text-based version Undetermined, so the result falls back
            ' to the scanner's version alone.
            If Not IO.File.Exists(BinFullPath) Then
                DetVsVer = VisualStudioVersionEnum.Undetermined
            Else
                ' Uppercased once, so every marker test below works on the same case-folded text.
                ' The markers are tested newest first, and the first hit wins.
                BinTxt = ReadFileText(BinFullPath).ToUpper
                If InStr(BinTxt, StringTable.GetString(2089303433)) > 0 Then
                    DetVsVer = VisualStudioVersionEnum.VS2013
                ElseIf InStr(BinTxt, StringTable.GetString(2089303535).ToUpper) > 0 Then
                    DetVsVer = VisualStudioVersionEnum.VS2012
                ElseIf InStr(BinTxt, StringTable.GetString(2089303603)) > 0 Then
                    DetVsVer = VisualStudioVersionEnum.VS2012
                ElseIf InStr(BinTxt, StringTable.GetString(2089303560)) > 0 Then
                    DetVsVer = VisualStudioVersionEnum.VS2008
                ElseIf InStr(BinTxt, StringTable.GetString(2089303663)) <> 0 Then
                    DetVsVer = VisualStudioVersionEnum.VS2010
                Else
                    ' Version-attribute fallback. Mid skips 16 characters counted from the start
                    ' of the match, and the remainder is tested against four Like patterns, one
                    ' per version from VS2003 to VS2010. Each GoTo jumps straight to the final
                    ' comparison.
                    Dim i As Integer = InStr(BinTxt, StringTable.GetString(2089303638))
                    If i <> 0 Then
                        Dim Str As String = Mid(BinTxt, i + 16)
                        If Str Like StringTable.GetString(2089303743) Then
                            DetVsVer = VisualStudioVersionEnum.VS2003
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303733) Then
                            DetVsVer = VisualStudioVersionEnum.VS2005
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303723) Then
                            DetVsVer = VisualStudioVersionEnum.VS2008
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303713) Then
                            DetVsVer = VisualStudioVersionEnum.VS2010
                            GoTo VersionFound
                        End If
                    End If
                    ' This second marker uses the same four patterns. Quotes are turned into
                    ' spaces and the text is trimmed first, so a quoted value lines up with the
                    ' start of the pattern.
                    i = InStr(BinTxt, StringTable.GetString(2089303702))
                    If i <> 0 Then
                        Dim Str As String = Mid(BinTxt, i + 16).Replace(""""c, " "c).Trim
                        If Str Like StringTable.GetString(2089303743) Then
                            DetVsVer = VisualStudioVersionEnum.VS2003
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303733) Then
                            DetVsVer = VisualStudioVersionEnum.VS2005
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303723) Then
                            DetVsVer = VisualStudioVersionEnum.VS2008
                            GoTo VersionFound
                        ElseIf Str Like StringTable.GetString(2089303713) Then
                            DetVsVer = VisualStudioVersionEnum.VS2010
                            GoTo VersionFound
                        End If
                    End If

                    ' Any of these namespaces means VS2008. It means VS2010 instead when the file
                    ' path contains the same StringTable text that VersionToString returns for
                    ' VS2010.
                    Dim LateVersionNamespaces() As String = New String() {
                        StringTable.GetString(2089303681),
                        StringTable.GetString(2089303766),
                        StringTable.GetString(2089303748),
                        StringTable.GetString(2089303833),
                        StringTable.GetString(2089303918),
                        StringTable.GetString(2089303907),
                        StringTable.GetString(2089303897),
                        StringTable.GetString(2089303887)
                        }

                    For Each Str As String In LateVersionNamespaces
                        If InStr(BinTxt, Str) > 0 Then
                            If InStr(BinFullPath, StringTable.GetString(2089384744)) > 0 Then
                                DetVsVer = VisualStudioVersionEnum.VS2010
                                GoTo VersionFound
                            End If
                            DetVsVer = VisualStudioVersionEnum.VS2008
                            GoTo VersionFound
                        End If
                    Next

                    ' These namespaces resolve to VS2010 or VS2008 by the same path-name test,
                    ' using VersionToString's texts for those versions, and default to VS2005
                    ' otherwise.
                    Dim AfterTwok5Namespaces() As String = New String() {
                        StringTable.GetString(2089303997),
                        StringTable.GetString(2089303979),
                        StringTable.GetString(2089303936)
                        }
                    For Each Str As String In AfterTwok5Namespaces
                        If InStr(BinTxt, Str) > 0 Then
                            If InStr(BinFullPath, StringTable.GetString(2089384744)) > 0 Then
                                DetVsVer = VisualStudioVersionEnum.VS2010
                                GoTo VersionFound
                            End If
                            If InStr(BinFullPath, StringTable.GetString(2089384688)) > 0 Then
                                DetVsVer = VisualStudioVersionEnum.VS2008
                                GoTo VersionFound
                            End If
                            DetVsVer = VisualStudioVersionEnum.VS2005
                            GoTo VersionFound
                        End If
                    Next

                    ' Reached only when no later namespace matched; any of these fixes the version
                    ' as VS2003.
                    Dim Twok3Namespaces() As String = New String() {
                        StringTable.GetString(2089304021),
                        StringTable.GetString(2089304006),
                        StringTable.GetString(2089302071),
                        StringTable.GetString(2089302059)
                        }

                    For Each Str As String In Twok3Namespaces
                        If InStr(BinTxt, Str) > 0 Then
                            DetVsVer = VisualStudioVersionEnum.VS2003
                            GoTo VersionFound
                        End If
                    Next

                    ' With no marker at all, a version name in the path decides, using
                    ' VersionToString's texts and checking newest first. A path containing none of
                    ' them defaults to VS2008.
                    If InStr(BinFullPath, StringTable.GetString(2089384744)) > 0 Then
                        DetVsVer = VisualStudioVersionEnum.VS2010
                    ElseIf InStr(BinFullPath, StringTable.GetString(2089384688)) > 0 Then
                        DetVsVer = VisualStudioVersionEnum.VS2008
                    ElseIf InStr(BinFullPath, StringTable.GetString(2089384632)) > 0 Then
                        DetVsVer = VisualStudioVersionEnum.VS2005
                    ElseIf InStr(BinFullPath, StringTable.GetString(2089375879)) > 0 Then
                        DetVsVer = VisualStudioVersionEnum.VS2003
                    Else
                        ProjectHelpers.DoNothing()
                        DetVsVer = VisualStudioVersionEnum.VS2008
                    End If
                End If
            End If

VersionFound:
            ' Picks the later of the two versions by the enum's numeric order. Undetermined is 6,
            ' above every real version, so it is tested explicitly rather than compared. Example:
            ' scanner VS2010 (3) and file VS2008 (2) gives 3 <= 2 false, so VS2010 is returned. An
            ' Undetermined scanner result returns the file's version, even when that is also
            ' Undetermined.
            If NetFrameWorkVerInst = VisualStudioVersionEnum.Undetermined OrElse
                DetVsVer <> VisualStudioVersionEnum.Undetermined AndAlso
                NetFrameWorkVerInst <= DetVsVer Then

                If Not VersionCache.Contains(BinFullPath) Then
                    VersionCache.Add(BinFullPath, DetVsVer)
                End If
                Return DetVsVer
            End If

            If Not VersionCache.Contains(BinFullPath) Then
                VersionCache.Add(BinFullPath, NetFrameWorkVerInst)
            End If
            Return NetFrameWorkVerInst

        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return VisualStudioVersionEnum.Undetermined

        End Try

    End Function

    ''' <summary>
    ''' Maps a version to its StringTable name. ParseVersionString accepts these same names, so a
    ''' value survives a round trip. Undetermined and any other value give String.Empty.
    ''' </summary>
    Public Function VersionToString(ByVal Version As VisualStudioVersionEnum) As String
        Select Case Version
            Case VisualStudioVersionEnum.VS2003
                Return StringTable.GetString(2089375879)

            Case VisualStudioVersionEnum.VS2005
                Return StringTable.GetString(2089384632)

            Case VisualStudioVersionEnum.VS2008
                Return StringTable.GetString(2089384688)

            Case VisualStudioVersionEnum.VS2010
                Return StringTable.GetString(2089384744)

            Case VisualStudioVersionEnum.VS2012
                Return StringTable.GetString(2089384800)

            Case VisualStudioVersionEnum.VS2013
                Return StringTable.GetString(2089361697)

            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Resets Edition to 0, then tests five Like patterns in order against the executing assembly's
    ''' full name. The first match sets Edition to that pattern's ordinal (1 to 5), so the order
    ''' matters if patterns overlap.
    ''' </summary>
    Public Sub DetectProductEdition()
        Edition = CType(0, ProductEdition)
        Dim RunningAsmName As String = System.Reflection.Assembly.GetExecutingAssembly.FullName
        If RunningAsmName Like StringTable.GetString(2089302043) Then
            Edition = CType(1, ProductEdition)
        ElseIf RunningAsmName Like StringTable.GetString(2089302025) Then
            Edition = CType(2, ProductEdition)
        ElseIf RunningAsmName Like StringTable.GetString(2089302135) Then
            Edition = CType(3, ProductEdition)
        ElseIf RunningAsmName Like StringTable.GetString(2089302117) Then
            Edition = CType(4, ProductEdition)
        ElseIf RunningAsmName Like StringTable.GetString(2089302099) Then
            Edition = CType(5, ProductEdition)
        End If
    End Sub

    ' Convert a version string to the matching Visual Studio version
    Public Function ParseVersionString(ByVal Str As String) As VisualStudioVersionEnum
        ' Select Case compares the strings exactly, so a difference in case or extra spaces sends
        ' the text to Undetermined. VS2012 accepts one more spelling besides the name
        ' VersionToString produces.
        Select Case Str
            Case StringTable.GetString(2089375879)
                Return VisualStudioVersionEnum.VS2003

            Case StringTable.GetString(2089384632)
                Return VisualStudioVersionEnum.VS2005

            Case StringTable.GetString(2089384688)
                Return VisualStudioVersionEnum.VS2008

            Case StringTable.GetString(2089384744)
                Return VisualStudioVersionEnum.VS2010

            Case StringTable.GetString(2089302081), StringTable.GetString(2089384800)
                Return VisualStudioVersionEnum.VS2012

            Case StringTable.GetString(2089361697)
                Return VisualStudioVersionEnum.VS2013

            Case Else
                Return VisualStudioVersionEnum.Undetermined
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Queries the database once per kind through LookupComponentSeverity and serves later calls
    ''' from SeverityCache.
    ''' </summary>
    Public Function GetComponentSeverity(Kind As af.ComponentKind) As Severity
        If Not SeverityCache.ContainsKey(Kind) Then
            SeverityCache.Add(Kind, LookupComponentSeverity(Kind))
        End If
        Return CType(SeverityCache(Kind), Severity)
    End Function

    Private Function LookupComponentSeverity(Kind As af.ComponentKind) As Severity
        ' The query is the StringTable prefix followed by the kind's integer value, so the enum
        ' values must match the keys stored in the database. The first integer returned is cast to
        ' Severity without a range check.
        Dim Sql As String = StringTable.GetString(2089302200) & CInt(Kind)
        Return CType(vbtocs.ModDatabaseCommon.ExecSqlReturnFirstInt(Sql), Severity)
    End Function

    ''' <summary>
    ''' Same caching pattern as GetComponentSeverity, keyed by UpgradeIssueKind in PriorityCache.
    ''' </summary>
    Public Function GetIssuePriority(Kind As UpgradeIssueKind) As Priority
        If Not PriorityCache.ContainsKey(Kind) Then
            PriorityCache.Add(Kind, LookupIssuePriority(Kind))
        End If
        Return CType(PriorityCache(Kind), Priority)
    End Function

    Private Function LookupIssuePriority(Kind As UpgradeIssueKind) As Priority
        ' Appends the numeric value of UpgradeIssueKind to the query text, so renumbering that
        ' enum changes which database row is read.
        Dim Sql As String = StringTable.GetString(2089302256) & CInt(Kind)
        Return CType(vbtocs.ModDatabaseCommon.ExecSqlReturnFirstInt(Sql), Priority)
    End Function

    Public Function TrimWhitespace(Str As String) As String
        ' Nothing becomes String.Empty instead of throwing. Only the characters listed in
        ' WhitespaceChars are removed, from both ends.
        If Str Is Nothing Then Return String.Empty
        Return Str.Trim(WhitespaceChars)
    End Function

    ''' <summary>
    ''' Maps option kinds 1 to 5 to their StringTable text. Any other value, including 0, throws
    ''' with the number appended to the message; kind 7, for example, gives the message prefix
    ''' followed by 7.
    ''' </summary>
    Public Function OptionKindToText(Kind As OptionKind) As String

        Dim Str As String

        Select Case Kind
            Case CType(2, OptionKind)
                Str = StringTable.GetString(2089368708)
            Case CType(3, OptionKind)
                Str = StringTable.GetString(2089399205)
            Case CType(4, OptionKind)
                Str = StringTable.GetString(2089399176)
            Case CType(1, OptionKind)
                Str = StringTable.GetString(2089399229)
            Case CType(5, OptionKind)
                Str = StringTable.GetString(2089353765)

            Case Else
                Throw New Exception(StringTable.GetString(2089302326) & CInt(Kind))
        End Select

        Return Str
    End Function

    ''' <summary>
    ''' Tries the version text stored for the project first. When that text does not parse, the
    ''' version is detected from the project file and its name is saved back, so a later call for
    ''' this Id can skip detection.
    ''' </summary>
    Public Function GetVersionForId(Id As Integer) As VisualStudioVersionEnum
        Dim ProjectPath As String
        Dim Vs_Ver As VisualStudioVersionEnum
        Dim VersionText As String = String.Empty
        ProjectPath = String.Empty
        ProjectStore.ReadProjectInfo(Id, ProjectPath, VersionText)
        Vs_Ver = ParseVersionString(VersionText)
        If Vs_Ver = VisualStudioVersionEnum.Undetermined Then
            Vs_Ver = DetectVersionFromProject(ProjectPath)
            ProjectStore.SaveProjectVersion(Id, VersionToString(Vs_Ver))
        End If
        Return Vs_Ver
    End Function

#Region " Temporary files "

    ''' <summary>
    ''' Skips cleanup when more than one process matches the name pattern; a count of zero or one
    ''' lets it run.
    ''' </summary>
    Public Sub RunCleanupIfSingle()
        If CountConverterProcesses() > 1 Then Return
        CleanupTempFiles()
    End Sub

    Private Function CountConverterProcesses() As Integer
        Dim Count As Integer = 0
        Try
            ' Names are uppercased before the Like test, so the pattern must be written in
            ' uppercase to match anything. An exception partway through stops counting and returns
            ' the processes counted so far.
            For Each Proc As Process In Process.GetProcesses()
                If Proc.ProcessName.ToUpper Like StringTable.GetString(2089302295) Then
                    Count += 1
                End If
            Next
            Return Count
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return Count
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file and passes its text through ShiftCharacterCodes. Any error is shown and
    ''' returns String.Empty, and CleanupTempFiles skips files whose text comes back empty.
    ''' </summary>
    Private Function ReadDecodedFile(FilePath As String) As String
        Try
            Dim Str As String
            Dim Reader As New IO.StreamReader(FilePath)
            Str = ShiftCharacterCodes(Reader.ReadToEnd)
            Reader.Close()
            Return Str
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Scans matching files in the work directory and deletes the ones ContentValidator reports as
    ''' expired. Count tracks unexpired files seen since the last deletion, and the scan stops once
    ''' it exceeds 4, that is, after five unexpired files in a row. Unreadable or empty files
    ''' neither count nor reset it. A failed delete is shown and the scan continues.
    ''' </summary>
    Private Sub CleanupTempFiles()
        Dim Count As Integer
        Dim Files() As String
        Dim Content As String
        Try
            Files = IO.Directory.GetFiles(GetWorkDirectory(), StringTable.GetString(2089302280))
            Count = 0
            For Each FileName As String In Files
                Content = ReadDecodedFile(FileName)
                If Content <> String.Empty Then
                    If ContentValidator.IsExpired(Content) Then
                        Count = 0
                        Try
                            IO.File.Delete(FileName)
                        Catch ex As Exception
                            ProjectHelpers.ShowError(ex)
                        End Try
                    Else
                        Count += 1
                        If Count > 4 Then Return
                    End If
                End If
            Next
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An exception while reading DebugMode is shown and leaves IsReleaseBuild unchanged.
    ''' </summary>
    Public Sub UpdateDebugFlag()
        Try
            If AppSettings.DebugMode Then
                IsReleaseBuild = False
            Else
                IsReleaseBuild = True
            End If
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

#End Region

#Region " File and String Utils "

    ''' <summary>
    ''' Opens the file with the configured encoding and detection flag, retrying on IOException. It
    ''' makes up to five attempts with 500 ms pauses between them, about 2 seconds in all, before
    ''' showing the error and returning String.Empty. A missing file or folder returns String.Empty
    ''' at once and shows nothing.
    ''' </summary>
    Public Function ReadFileText(FilePath As String) As String
        Try
            Dim Str As String
            Dim Reader As IO.StreamReader
            Dim Retries As Integer = 0
            Do
                Try
                    Reader = New IO.StreamReader(FilePath, AppSettings.GetFileEncoding(), AppSettings.DetectEncoding)
                    Exit Do
                Catch ex As IO.FileNotFoundException
                    Return String.Empty
                Catch ex As IO.DirectoryNotFoundException
                    Return String.Empty
                Catch ex As IO.IOException
                    Retries += 1
                    If Retries < 5 Then
                        Threading.Thread.Sleep(500)
                        Continue Do
                    End If
                    ProjectHelpers.ShowError(ex)
                    Return String.Empty
                End Try
            Loop
            ' Finally closes the reader even when ReadToEnd throws; the outer handler then shows
            ' the error and returns String.Empty.
            Try
                Str = Reader.ReadToEnd
            Finally
                Reader.Close()
            End Try
            Return Str
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' An empty or non-numeric file makes CInt throw InvalidCastException. ReadFileText returns
    ''' String.Empty for a missing file rather than throwing, so that case also ends in the cast
    ''' exception, which reaches the caller.
    ''' </summary>
    Public Function ReadFileAsInt(FilePath As String) As Integer
        Return CInt(ReadFileText(FilePath))
    End Function

    ''' <summary>
    ''' Creates or overwrites the file using the StreamWriter default encoding. Errors are not
    ''' caught here.
    ''' </summary>
    Public Sub WriteText(FilePath As String, Text As String)
        Dim Writer As New IO.StreamWriter(FilePath)
        Writer.Write(Text)
        Writer.Close()
    End Sub

    ''' <summary>
    ''' Same overwrite behaviour as WriteText, writing the value's CStr form.
    ''' </summary>
    Public Sub WriteInt(FilePath As String, Value As Integer)
        Dim Writer As New IO.StreamWriter(FilePath)
        Writer.Write(CStr(Value))
        Writer.Close()
    End Sub

    ''' <summary>
    ''' Splits text into lines in three passes. The first separator is tried alone, and only if it
    ''' splits nothing is a three-character separator built from character codes tried instead.
    ''' Every resulting part is then split by two more separators in turn, so text using any mix of
    ''' them flattens into one list. Empty pieces between adjacent separators are kept.
    ''' </summary>
    Public Function SplitToList(Str As String) As ArrayList
        Dim Parts() As String
        Dim Pieces As New ArrayList
        Parts = Split(Str, StringTable.GetString(2089373783))
        Dim Result As ArrayList
        Dim Separator As String
        If Parts.Length = 1 Then
            Separator = Chr(226) & Chr(128) & Chr(169)
            Parts = Split(Parts(0), Separator)
        End If
        For Each Part As String In Parts
            For Each Piece As String In Split(Part, StringTable.GetString(2089302396))
                Pieces.Add(Piece)
            Next
        Next
        Result = New ArrayList
        For Each Item As String In Pieces
            For Each Line As String In Split(Item, StringTable.GetString(2089302388))
                Result.Add(Line)
            Next
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Overwrites the file with one WriteLine per item, so each line ends with the environment
    ''' newline. Items must be strings, or the For Each cast throws. Errors are shown, and the
    ''' Finally block closes the writer; a second Close on an already closed writer has no effect.
    ''' </summary>
    Public Sub WriteLines(Lines As ArrayList, FilePath As String)
        Dim outFile As IO.StreamWriter = Nothing
        Try
            outFile = New IO.StreamWriter(FilePath)
            For Each Str As String In Lines
                outFile.WriteLine(Str)
            Next
            outFile.Close()
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        Finally
            If outFile IsNot Nothing Then outFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Content is assigned only when ReadAll is True; otherwise the caller's variable keeps its
    ''' value. A missing file gives String.Empty, which SplitToList turns into a one-item list
    ''' holding an empty string. Any exception gives an empty list.
    ''' </summary>
    Public Function ReadLinesWithContent(FilePath As String, ReadAll As Boolean, ByRef Content As String) As ArrayList
        Try
            Dim Str As String = ReadFileText(FilePath)

            If ReadAll Then
                Content = Str
            End If

            Return SplitToList(Str)
        Catch ex As Exception
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Builds the path from the per-user local application data folder, AppFolderName and two
    ''' StringTable parts. The path ends with the same separator text the other path helpers split
    ''' on, so callers such as BuildConfigPath append names directly.
    ''' </summary>
    Public Function GetWorkDirectory() As String
        Dim Str As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringTable.GetString(2089302380) & AppFolderName & StringTable.GetString(2089372869)
        Return Str
    End Function

    ''' <summary>
    ''' Rebuilds the parent folder by joining every path segment except the last with the separator,
    ''' then creates it unless IsKnownDirectory says it already exists. Example: segments A, B and f
    ''' give A, separator, B. A path with no separator leaves the parent empty, so nothing is
    ''' created.
    ''' </summary>
    Public Sub EnsureParentDirectory(FilePath As String)
        Dim Dirs() As String
        Dim ParentDir As String
        Try
            Dirs = Split(FilePath, StringTable.GetString(2089372869))
            ParentDir = String.Empty
            For idx As Integer = 0 To UBound(Dirs) - 1
                If idx = 0 Then
                    ParentDir = Dirs(idx)
                Else
                    ParentDir = ParentDir & StringTable.GetString(2089372869) & Dirs(idx)
                End If
            Next
            If ParentDir <> String.Empty AndAlso Not IsKnownDirectory(ParentDir) Then
                CreateDirectorySafe(ParentDir)
            End If
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A match on LastDirectory returns True without touching the disk, so a folder deleted after
    ''' being cached still reads as existing. Only a positive result updates the cache, and errors
    ''' return False.
    ''' </summary>
    Public Function IsKnownDirectory(DirPath As String) As Boolean
        Try
            If DirPath = LastDirectory Then Return True
            Dim Exists As Boolean = IO.Directory.Exists(DirPath)
            If Exists Then LastDirectory = DirPath
            Return Exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any exception from File.Exists becomes False.
    ''' </summary>
    Public Function FileExists(FilePath As String) As Boolean
        Try
            Dim Exists As Boolean = IO.File.Exists(FilePath)
            Return Exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CreateDirectory also creates any missing intermediate folders. Failures are swallowed
    ''' without notice. LastDirectory changes only after a successful call, so a failed creation is
    ''' attempted again on a later call.
    ''' </summary>
    Public Sub CreateDirectorySafe(DirPath As String)
        Try
            IO.Directory.CreateDirectory(DirPath)
            LastDirectory = DirPath
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Xml Utils "

    ''' <summary>
    ''' Depth-first, pre-order search that tests the given node before its children, so the first
    ''' match in document order wins. A Nothing node makes Node.Name throw; the exception is caught
    ''' and shown, and Nothing is returned.
    ''' </summary>
    Public Function FindFirstNode(Node As XmlNode, NodeName As String) As XmlNode
        Try
            If Node.Name = NodeName Then
                Return Node
            End If
            If Node.HasChildNodes Then
                Dim Node_Res As XmlNode
                For i As Integer = 0 To Node.ChildNodes.Count - 1
                    Node_Res = FindFirstNode(Node.ChildNodes.Item(i), NodeName)
                    If Not IsNothing(Node_Res) Then
                        Return Node_Res
                    End If
                Next
            End If
            Return Nothing
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one ProjectEntry for each descendant element with the entry tag, taking Name and
    ''' Include from attributes. A third attribute, when present, holds key-value pairs split by two
    ''' StringTable delimiters. A pair is kept only when it splits into exactly two parts.
    ''' </summary>
    Public Function ReadProjectEntries(Node As XmlNode) As ArrayList
        Dim RetVal As New ArrayList
        Dim RefNode As XmlNode
        Dim p As ProjectEntry
        Dim PropAttr As String
        For Each RefNode In FindDescendantNodes(Node, StringTable.GetString(2089302365))
            p = New ProjectEntry
            p.Name = GetAttributeValue(RefNode, StringTable.GetString(2089362095))
            p.Include = GetAttributeValue(RefNode, StringTable.GetString(2089302352))
            ' This inner handler catches the exception Hashtable.Add raises on a repeated key.
            ' AttributeHt keeps the pairs read before that point, and the entry is still added
            ' below.
            Try
                PropAttr = GetAttributeValue(RefNode, StringTable.GetString(2089302463)).Trim

                If PropAttr.Length > 0 Then
                    p.AttributeHt = New Hashtable
                    Dim PropAttrList() As String = Split(PropAttr, StringTable.GetString(2089377652))
                    For Each PropStr As String In PropAttrList
                        Dim Delim() As String = Split(PropStr, StringTable.GetString(2089377572))
                        If UBound(Delim) = 1 Then
                            p.AttributeHt.Add(Delim(0).Trim, Delim(1).Trim)
                        End If
                    Next
                End If
            Catch ex2 As Exception
            End Try
            RetVal.Add(p)
        Next
        Return RetVal

    End Function

    ''' <summary>
    ''' Splits each matching descendant's attribute text on '|' and apostrophe. It needs at least
    ''' five pieces, and the fifth becomes Name: pieces a, b, c, d, e set Name to e, while four
    ''' pieces skip the node. Include and the property list come from child element text rather than
    ''' attributes, and the properties are parsed as in ReadProjectEntries.
    ''' </summary>
    Public Function ReadFileEntries(Node As XmlNode) As ArrayList
        Dim RetVal As New ArrayList
        Dim Str As String
        Dim P As ProjectEntry
        Dim PropAttr As String
        Dim Parts() As String
        For Each FileNode As XmlNode In FindDescendantNodes(Node, StringTable.GetString(2089302441))
            P = New ProjectEntry
            Str = GetAttributeInnerText(FileNode, StringTable.GetString(2089302421))
            If Str.Length > 0 Then
                Parts = Str.Split(New Char() {"|"c, "'"c})
                If UBound(Parts) > 3 Then
                    P.Name = Parts(4)
                    P.Include = GetChildNodeText(FileNode, StringTable.GetString(2089302352))
                    PropAttr = GetChildNodeText(FileNode, StringTable.GetString(2089302463))
                    If PropAttr.Length > 0 Then
                        P.AttributeHt = New Hashtable
                        Dim PropAttrList() As String = Split(PropAttr, StringTable.GetString(2089377652))
                        For Each PropStr As String In PropAttrList
                            Dim Delim() As String = Split(PropStr, StringTable.GetString(2089377572))
                            If UBound(Delim) = 1 Then
                                P.AttributeHt.Add(Delim(0).Trim, Delim(1).Trim)
                            End If
                        Next
                    End If
                    RetVal.Add(P)
                End If
            End If
        Next
        Return RetVal

    End Function

    ''' <summary>
    ''' Returns every descendant whose name matches, excluding Node itself. They come in document
    ''' order, because each child is added before its own descendants. Nothing gives an empty list;
    ''' errors are shown, and the list gathered so far is returned.
    ''' </summary>
    Public Function FindDescendantNodes(Node As XmlNode, NodeName As String) As ArrayList
        Dim RetVal As New ArrayList
        If Node Is Nothing Then Return RetVal
        Try
            If Node.HasChildNodes Then
                For i As Integer = 0 To Node.ChildNodes.Count - 1
                    If Node.ChildNodes.Item(i).Name = NodeName Then
                        RetVal.Add(Node.ChildNodes.Item(i))
                    End If

                    For Each Nde As XmlNode In FindDescendantNodes(Node.ChildNodes.Item(i), NodeName)
                        If Not IsNothing(Nde) Then
                            RetVal.Add(Nde)
                        End If
                    Next
                Next
            End If
            Return RetVal
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return RetVal
        End Try
    End Function

    ''' <summary>
    ''' Returns the named attribute of the first element with that name anywhere in the document. A
    ''' missing document, element or attribute gives String.Empty.
    ''' </summary>
    Public Function GetNodeValueByPath(xmldoc As XmlDocument, xmlNodeName As String, AttrName As String) As String
        If xmldoc Is Nothing Then Return String.Empty
        Dim node As XmlNode = FindFirstNode(xmldoc, xmlNodeName)
        If node Is Nothing Then Return String.Empty
        Return GetAttributeValue(node, AttrName)
    End Function

    ''' <summary>
    ''' XmlNode.Attributes is null for non-element nodes. That makes the lookup throw, and the
    ''' exception is caught, so the result is String.Empty just as for a missing attribute.
    ''' </summary>
    Public Function GetAttributeValue(n As XmlNode, AttrName As String) As String
        Try
            If n Is Nothing Then Return String.Empty
            If n.Attributes(AttrName) IsNot Nothing Then
                Return n.Attributes(AttrName).Value
            End If
            Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Same guards as GetAttributeValue, but returns the attribute's InnerText.
    ''' </summary>
    Public Function GetAttributeInnerText(n As XmlNode, AttrName As String) As String
        Try
            If n Is Nothing Then Return String.Empty
            If n.Attributes(AttrName) IsNot Nothing Then
                Return n.Attributes(AttrName).InnerText
            End If
            Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' FindFirstNode checks Node itself first. If Node already has the requested name, its own text
    ''' is returned rather than a child's.
    ''' </summary>
    Public Function GetChildNodeText(Node As XmlNode, NodeName As String) As String
        Try
            Dim Node1 As XmlNode = FindFirstNode(Node, NodeName)
            If Node1 Is Nothing Then Return String.Empty
            Return Node1.InnerText
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' For any version other than VS2003, gathers the nodes of eight element names and reads one
    ''' path attribute from each. The nodes are grouped by name in the listed order, not by document
    ''' position. HasDependencies records whether a node has a descendant of one given name.
    ''' </summary>
    Public Function CollectVsProjectFiles(Doc As XmlDocument, vsvers As VisualStudioVersionEnum) As ArrayList
        Dim RetVal As New ArrayList
        Dim Node As XmlNode
        Dim VsVerAttr As XmlAttribute
        If vsvers <> VisualStudioVersionEnum.VS2003 Then
            Dim NodeSeq As New ArrayList
            For Each NodeName As String In New String() {
                StringTable.GetString(2089302405), StringTable.GetString(2089302505), StringTable.GetString(2089383980), StringTable.GetString(2089302494),
                StringTable.GetString(2089302471), StringTable.GetString(2089302585), StringTable.GetString(2089302574), StringTable.GetString(2089302559)}
                For Each Node In FindDescendantNodes(Doc, NodeName)
                    NodeSeq.Add(Node)
                Next
            Next
            For Each Node In NodeSeq
                VsVerAttr = Node.Attributes(StringTable.GetString(2089302540))
                If VsVerAttr IsNot Nothing Then
                    Dim HasSubNodes As Boolean = FindDescendantNodes(Node, StringTable.GetString(2089302654)).Count > 0
                    ' The attribute value is split on one StringTable delimiter. With no delimiter
                    ' it is a single path. With exactly one, it is a folder relative to the
                    ' current working directory plus a file pattern that starts with the delimiter
                    ' itself, and each matching file becomes an entry. Values with more pieces are
                    ' ignored. A missing folder makes GetFiles throw, and nothing here catches it.
                    Dim DelimitedStrings() As String = Split(VsVerAttr.Value, StringTable.GetString(2089292062))
                    If DelimitedStrings.Length = 1 Then
                        Dim Info As New ReferenceInfo
                        Info.FilePath = VsVerAttr.Value
                        Info.HasDependencies = HasSubNodes
                        RetVal.Add(Info)
                    ElseIf DelimitedStrings.Length = 2 Then
                        For Each Str As String In IO.Directory.GetFiles(IO.Directory.GetCurrentDirectory() & StringTable.GetString(2089372869) & DelimitedStrings(0), StringTable.GetString(2089292062) & DelimitedStrings(1))
                            Dim Info As New ReferenceInfo
                            Info.FilePath = Str
                            Info.HasDependencies = HasSubNodes
                            RetVal.Add(Info)
                        Next
                    Else
                        ProjectHelpers.DoNothing()
                    End If
                End If
            Next
        Else
            ' VS2003 files use a single element name. An attribute named like the dependency
            ' elements gives the path and forces HasDependencies to True. Otherwise a second
            ' attribute gives the path, and dependencies come from descendants. Nodes with neither
            ' attribute are skipped.
            For Each Node In FindDescendantNodes(Doc, StringTable.GetString(2089378089))
                Dim Info As New ReferenceInfo
                VsVerAttr = Node.Attributes(StringTable.GetString(2089302654))
                If VsVerAttr Is Nothing Then
                    VsVerAttr = Node.Attributes(StringTable.GetString(2089302643))
                    If VsVerAttr IsNot Nothing Then
                        Info.FilePath = VsVerAttr.Value
                        Info.HasDependencies = FindDescendantNodes(Node, StringTable.GetString(2089302654)).Count > 0
                        RetVal.Add(Info)
                    End If
                Else
                    Info.FilePath = VsVerAttr.Value
                    Info.HasDependencies = True
                    RetVal.Add(Info)
                End If
            Next
        End If
        Return RetVal
    End Function

#End Region

#Region " Path Utils "

    ''' <summary>
    ''' Returns the text after the last separator, or the whole string when there is none. A path
    ''' ending in a separator gives String.Empty, and so does empty input.
    ''' </summary>
    Public Function GetLastPathSegment(PathStr As String) As String
        Try
            If PathStr = String.Empty Then Return String.Empty
            Dim DelimitedStrings() As String = Split(PathStr, StringTable.GetString(2089372869))
            Return DelimitedStrings(UBound(DelimitedStrings))
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return PathStr
        End Try
    End Function

    ''' <summary>
    ''' Links the items into a doubly linked chain in list order. The first item's PreviousFile and
    ''' the last item's NextFile are left as they were, not cleared. Every item must be a LineNode,
    ''' or the cast throws.
    ''' </summary>
    Public Sub LinkListNodes(sa As ArrayList)
        Dim Count As Integer = sa.Count
        For i As Integer = 0 To Count - 1
            Dim v1d As LineNode = CType(sa(i), LineNode)
            If i > 0 Then v1d.PreviousFile = CType(sa(i - 1), LineNode)
            If i < Count - 1 Then v1d.NextFile = CType(sa(i + 1), LineNode)
        Next
    End Sub

    ' Returns the position of ItemStr in SrcStr, ignoring text that follows a comment outside quotes.
    Public Function FindUnquotedIndex(ByVal SrcStr As String, ByVal ItemStr As String) As Integer
        Dim ch As Char
        Dim InQuote As Boolean
        Dim FirstCh As Char
        Dim RtnPos As Integer
        Dim LastCh As Char
        Dim QuotePos As String
        Dim i As Integer
        Try
            RtnPos = InStr(SrcStr, ItemStr)

            If RtnPos = 0 Then
                Return 0
            End If

            ' An empty search item returns 0. This check must come before Left(ItemStr,
            ' 1).Chars(0) below, which would fail on an empty string.
            If ItemStr = String.Empty Then
                Return 0
            End If

            ' When no quote appears before the first occurrence, that occurrence cannot sit inside
            ' a string, so it is returned directly.
            QuotePos = InStr(SrcStr, StringTable.GetString(2089379757))
            If QuotePos = 0 OrElse QuotePos > RtnPos Then
                Return RtnPos
            End If

            LastCh = " "c
            InQuote = False
            FirstCh = Left(ItemStr, 1).Chars(0)

            ' Otherwise scanning starts at the first quote and toggles InQuote on each quote not
            ' preceded by a backslash. The first occurrence found outside quotes is returned as a
            ' 1-based position. Two comment characters in a row outside quotes end the search with
            ' 0. Example: an item that appears inside a quoted section and again after it returns
            ' the later position.
            For i = CInt(QuotePos - 1) To SrcStr.Length - 1
                ch = SrcStr.Chars(i)
                If Not InQuote AndAlso FirstCh = ch AndAlso Mid(SrcStr, i + 1, ItemStr.Length) = ItemStr Then
                    Return i + 1
                End If
                If ch = StringTable.GetString(2089379757) Then
                    If LastCh <> "\"c Then
                        If Not InQuote Then
                            InQuote = True
                        Else
                            InQuote = False
                        End If
                    End If
                ElseIf ch = StringTable.GetString(2089302629) AndAlso LastCh = StringTable.GetString(2089302629) AndAlso Not InQuote Then
                    Return 0
                End If
                LastCh = ch
            Next

            Return 0
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Turns a file path into a path relative to BasePath, which defaults to the file's own folder.
    ''' It drops as many leading segments as BasePath has, without checking that they match. Every
    ''' kept segment, including the last, ends with a separator.
    ''' </summary>
    Public Function ResolveProjectPath(FilePath As String, BasePath As String) As String
        Dim FileParts() As String
        Dim BaseParts() As String
        Dim Result As Object
        Dim SepPos As Integer
        Dim i As Integer
        Dim Replaced As String
        Dim RelPath As String
        Try
            If FilePath = String.Empty Then Return String.Empty
            If BasePath = String.Empty Then
                Try
                    BasePath = IO.Path.GetDirectoryName(FilePath)
                Catch ex As Exception
                    ProjectHelpers.ShowError(ex)
                End Try
            End If
            BaseParts = Split(BasePath, StringTable.GetString(2089372869))
            FileParts = Split(FilePath, StringTable.GetString(2089372869))
            ' Paths whose first segment equals one StringTable value take a separate route. Text
            ' is inserted right after the last separator, found by CountOccurrences, and a
            ' trailing 3- or 4-character ending is swapped for a replacement ending. The count
            ' used for that cut is read through CallByName late binding on the string.
            If FileParts(0) = StringTable.GetString(2089302621) Then
                SepPos = CountOccurrences(FilePath, StringTable.GetString(2089372869))
                Result = Left(FilePath, SepPos) & StringTable.GetString(2089302612) & Mid(FilePath, SepPos + 1)
                If Right(CStr(Result), 3).ToUpper = StringTable.GetString(2089302602) Then
                    Result = Left(CStr(Result), CInt(CallByName(Result, StringTable.GetString(2089302592), CallType.Get) - 3)) & StringTable.GetString(2089295057)
                End If
                If Right(CStr(Result), 4).ToUpper = StringTable.GetString(2089302707) Then
                    Result = Left(CStr(Result), CInt(CallByName(Result, StringTable.GetString(2089302592), CallType.Get) - 4)) & StringTable.GetString(2089295057)
                End If
                Return CStr(Result)
            End If
            RelPath = String.Empty
            ' Example: BasePath with segments A and B (UBound 1) and FilePath with A, B, C and d.x
            ' keeps segments 2 and 3. That gives C, separator, d.x, separator.
            For i = UBound(BaseParts) + 1 To UBound(FileParts)
                RelPath = RelPath & FileParts(i) & StringTable.GetString(2089372869)
            Next
            ' Paths matching this pattern are returned whole after a text replacement, with a 2-
            ' or 3-character ending swapped for the common ending, instead of the relative path
            ' built above.
            If FilePath Like StringTable.GetString(2089302696) Then
                Replaced = Replace(FilePath, StringTable.GetString(2089302677), StringTable.GetString(2089302659))
                If Replaced.ToUpper Like StringTable.GetString(2089294613) Then
                    Replaced = Left(Replaced, Len(Replaced) - 2) & StringTable.GetString(2089302769)
                End If
                If Replaced.ToUpper Like StringTable.GetString(2089302760) Then
                    Replaced = Left(Replaced, Len(Replaced) - 3) & StringTable.GetString(2089302769)
                End If
                Return Replaced
            End If
            ' The relative path gets the same kind of ending swap, trimming 3 or 4 characters when
            ' its uppercased form matches one of two patterns.
            If RelPath.ToUpper Like StringTable.GetString(2089302748) Then
                RelPath = Left(RelPath, RelPath.Length - 3) & StringTable.GetString(2089302769)
            End If
            If RelPath.ToUpper Like StringTable.GetString(2089302736) Then
                RelPath = Left(RelPath, RelPath.Length - 4) & StringTable.GetString(2089302769)
            End If
            Return RelPath
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Per-project file name in the work directory. GetWorkDirectory ends with a separator, so the
    ''' Id follows it directly.
    ''' </summary>
    Public Function BuildConfigPath(Id As Integer) As String
        Return GetWorkDirectory() & Id & StringTable.GetString(2089302723)
    End Function

    Public Function BuildFilePath(Id As Integer, Name As String) As String
        Return GetWorkDirectory() & Id & StringTable.GetString(2089379822) & Name & StringTable.GetString(2089302840)
    End Function

    ' Returns the position of the last occurence of LookFor within SearchString
    Public Function CountOccurrences(SearchString As String, ByVal LookFor As String) As Integer
        Dim Last As Integer
        Dim PosNum As Integer
        Dim Rest As String = SearchString

        ' Walks forward one match at a time and adds each 1-based offset to Last. Example:
        ' searching 'a,b,c' for ',' finds offset 2 (Rest 'b,c', Last 2), then offset 2 again (Rest
        ' 'c', Last 4), then nothing, and returns 4. No occurrence at all returns 0.
        Do
            PosNum = InStr(Rest, LookFor)
            If PosNum = 0 Then Return Last
            If PosNum = Rest.Length Then Return Last + PosNum
            Rest = Mid(Rest, PosNum + 1)
            Last += PosNum
        Loop

    End Function

    ''' <summary>
    ''' Shifts each character code: codes below 128 rise by 100 and codes above 128 fall by 100.
    ''' Example: 'A' (65) becomes code 165, and 165 becomes 65 again. Applying it twice therefore
    ''' restores characters with codes from 29 to 127 and from 129 to 227. The string is rebuilt
    ''' with Remove and Insert at each position.
    ''' </summary>
    Public Function ShiftCharacterCodes(Str As String) As String
        Dim intCount As Integer = 0
        Dim NewCharNum As String = Nothing

        For intCount = 1 To Str.Length
            If Convert.ToInt32(Str.Chars(intCount - 1)) < 128 Then
                NewCharNum = Convert.ToString(Convert.ToInt32(Str.Chars(intCount - 1)) + 100)
            ElseIf Convert.ToInt32(Str.Chars(intCount - 1)) > 128 Then
                NewCharNum = Convert.ToString(Convert.ToInt32(Str.Chars(intCount - 1)) - 100)
            End If
            Str = Str.Remove(intCount - 1, 1).Insert(intCount - 1, ChrW(CInt(NewCharNum)).ToString)
        Next

        Return Str
    End Function

    ''' <summary>
    ''' Uses the primary path format from AppSettings as the template.
    ''' </summary>
    Public Function NormalizeAgainstDefaultBase(Str As String) As String
        Return NormalizeAgainstBase(Str, AppSettings.PrimaryPathFormat)
    End Function

    ''' <summary>
    ''' Fills a template. QuoteBegin is the text before the first StringTable delimiter plus a fixed
    ''' suffix, and QuoteContentStr is everything in str after that many characters. Each replaces
    ''' its placeholder in the uppercased, trimmed template, while the inserted pieces keep their
    ''' own case. The result always ends with the separator.
    ''' </summary>
    Public Function NormalizeAgainstBase(str As String, QuoteType As String) As String
        Dim Delim As String()
        Dim QuoteStr As String

        Dim Template As String = QuoteType.ToUpper.Trim
        Delim = Split(str, StringTable.GetString(2089374205))
        Dim QuoteBegin As String = Delim(0) & StringTable.GetString(2089302829)
        Dim QuoteContentStr As String = Mid(str, Len(QuoteBegin) + 1)
        QuoteStr = Replace(Template, StringTable.GetString(2089302820), QuoteBegin)
        QuoteStr = Replace(QuoteStr, StringTable.GetString(2089319491), QuoteContentStr)

        If Right(QuoteStr, 1) <> StringTable.GetString(2089372869) Then
            QuoteStr &= StringTable.GetString(2089372869)
        End If

        Return QuoteStr

    End Function

    ''' <summary>
    ''' Same as NormalizeAgainstDefaultBase, but uses the secondary format and
    ''' NormalizeAgainstSecondaryBase's placeholders.
    ''' </summary>
    Public Function NormalizeAgainstSecondary(Str As String) As String
        Return NormalizeAgainstSecondaryBase(Str, AppSettings.SecondaryPathFormat)
    End Function

    ''' <summary>
    ''' Same steps as NormalizeAgainstBase; only the two placeholder strings differ.
    ''' </summary>
    Public Function NormalizeAgainstSecondaryBase(str As String, QuoteType As String) As String
        Dim Delim As String()
        Dim QuoteStr As String

        Dim Template As String = QuoteType.ToUpper.Trim
        Delim = Split(str, StringTable.GetString(2089374205))
        Dim QuoteBegin As String = Delim(0) & StringTable.GetString(2089302829)
        Dim QuoteContentStr As String = Mid(str, Len(QuoteBegin) + 1)
        QuoteStr = Replace(Template, StringTable.GetString(2089302799), QuoteBegin)
        QuoteStr = Replace(QuoteStr, StringTable.GetString(2089319749), QuoteContentStr)

        If Right(QuoteStr, 1) <> StringTable.GetString(2089372869) Then
            QuoteStr &= StringTable.GetString(2089372869)
        End If

        Return QuoteStr

    End Function

    ''' <summary>
    ''' Checks StartDir, then each parent obtained by cutting the path at its last separator, and
    ''' returns the first matching file in the nearest folder. Example: A, B, C is checked as A-B-C,
    ''' then A-B, then A. A folder name with no separator ends the walk with String.Empty. A folder
    ''' GetFiles cannot read throws, is shown, and also gives String.Empty.
    ''' </summary>
    Public Function FindFirstFileInParents(StartDir As String) As String
        Dim CurrentDir As String
        Dim SepPos As Integer
        Try
            If StartDir = String.Empty Then Return String.Empty
            CurrentDir = StartDir
            Do
                For Each FoundFile As String In IO.Directory.GetFiles(CurrentDir, StringTable.GetString(2089379509))
                    Return FoundFile
                Next
                SepPos = CurrentDir.LastIndexOf(StringTable.GetString(2089372869))
                If SepPos = -1 Then Return String.Empty
                CurrentDir = CurrentDir.Substring(0, SepPos)
            Loop
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return String.Empty
        End Try
    End Function

#End Region

#Region " Search and replace "

    ''' <summary>
    ''' Passes True, which selects the VB-mode options in ProcessString.
    ''' </summary>
    Public Function ProcessListItemsWithDefault(ByRef Items As ArrayList) As Integer
        Return ProcessListItems(Items, True)
    End Function

    ''' <summary>
    ''' Passes False, which selects the other mode's options. Str is updated in place, and the
    ''' replacement count is returned.
    ''' </summary>
    Public Function ProcessStringWithDefault(ByRef Str As String) As Integer
        Return ProcessString(Str, False)
    End Function

    ''' <summary>
    ''' Reads the file as lines through SplitToList, applies the non-VB options, and writes the
    ''' lines back with WriteLines. The file is rewritten even when nothing matched, and its line
    ''' endings become the environment newline.
    ''' </summary>
    Public Function ProcessFileInPlace(FilePath As String) As Integer
        Dim Lines As ArrayList
        Dim Count As Integer
        Try
            Lines = ReadLinesWithContent(FilePath, False, String.Empty)
            Count = ProcessListItems(Lines, False)
            WriteLines(Lines, FilePath)
            Return Count
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Applies one given option to every item. The For Each variable cannot write back into the
    ''' list, so each updated string goes into a new list. That list then replaces the caller's
    ''' reference, and the original list object is left unchanged.
    ''' </summary>
    Public Function ProcessListItemsWithOptions(ByRef Items As ArrayList, Options As SearchOptions) As Integer
        Dim NewItems As ArrayList
        Dim Total As Integer = 0
        NewItems = New ArrayList
        For Each Item As String In Items
            Total += ReplaceMatches(Item, Options)
            NewItems.Add(Item)
        Next
        Items = NewItems
        Return Total
    End Function

    ''' <summary>
    ''' Same new-list pattern as ProcessListItemsWithOptions, but runs every enabled option of the
    ''' chosen mode.
    ''' </summary>
    Private Function ProcessListItems(ByRef Items As ArrayList, ForVb As Boolean) As Integer
        Dim NewItems As ArrayList
        Dim Total As Integer = 0
        NewItems = New ArrayList
        For Each Item As String In Items
            Total += ProcessString(Item, ForVb)
            NewItems.Add(Item)
        Next
        Items = NewItems
        Return Total
    End Function

    ''' <summary>
    ''' Options run in the order GetSearchOptions returns them, and each sees the text produced by
    ''' the ones before. Disabled options and options for the other mode are skipped.
    ''' </summary>
    Private Function ProcessString(ByRef Str As String, ForVb As Boolean) As Integer
        Dim Total As Integer = 0
        For Each Opt As SearchOptions In AppSettings.GetSearchOptions()
            If Opt.Enabled Then
                If (Opt.IsVbMode() AndAlso ForVb) OrElse (Opt.IsCsMode() AndAlso Not ForVb) Then
                    Total += ReplaceMatches(Str, Opt)
                End If
            End If
        Next
        Return Total
    End Function

    ''' <summary>
    ''' Rebuilds the string from the 1-based, ascending, non-overlapping matches that FindMatches
    ''' returns, copying the text between matches and inserting ReplaceText for each. Example:
    ''' 'abcabc' with search 'b' and replacement 'X' has matches at 2 and 5. It appends 'a', 'X',
    ''' 'ca', 'X', then the tail 'c', producing 'aXcaXc', and returns 2.
    ''' </summary>
    Private Function ReplaceMatches(ByRef Str As String, Options As SearchOptions) As Integer
        Dim Pos As Integer
        Dim Matches As ArrayList
        Dim Builder As New System.Text.StringBuilder(Str.Length)
        Pos = 1
        Matches = FindMatches(Str, Options)
        ' With no match, Str is left untouched and 0 is returned.
        If Matches.Count = 0 Then Return 0
        Dim FoundMatch() As Integer
        Dim MatchLen, MatchPos As Integer
        For Each FoundMatch In Matches
            MatchPos = FoundMatch(0)
            MatchLen = FoundMatch(1)
            If MatchPos > Pos Then
                Builder.Append(Mid(Str, Pos, MatchPos - Pos))
            End If
            Builder.Append(Options.ReplaceText)
            Pos = MatchPos + MatchLen
        Next
        If Pos <= Str.Length Then
            Builder.Append(Mid(Str, Pos))
        End If
        Str = Builder.ToString
        Return Matches.Count
    End Function

    ''' <summary>
    ''' Produces [position, length] pairs with 1-based positions. In plain-text mode, uppercased
    ''' copies are compared when MatchCase is off. Regex mode builds the Regex without options, so
    ''' MatchCase does not apply there, and each match adds its single capture. Errors are shown and
    ''' return an empty list.
    ''' </summary>
    Private Function FindMatches(Str As String, Options As SearchOptions) As ArrayList
        Dim RetVal As ArrayList
        Dim SearchIn As String
        Dim FindLen, Pos As Integer
        Dim FindStr As String
        Try
            RetVal = New ArrayList
            If Options.IsPlainText() Then
                FindLen = Options.SearchText.Length
                If Options.MatchCase Then
                    SearchIn = Str
                    FindStr = Options.SearchText
                Else
                    SearchIn = Str.ToUpper
                    FindStr = Options.SearchText.ToUpper
                End If
                Pos = SearchIn.IndexOf(FindStr) + 1
                While Pos > 0
                    If IsValidMatch(Str, Options, Pos, FindLen) Then
                        ' Found(2) allocates three slots, but ReplaceMatches reads only the first
                        ' two.
                        Dim Found(2) As Integer
                        Found(0) = Pos
                        Found(1) = FindLen
                        RetVal.Add(Found)
                    End If
                    ' Pos is 1-based and IndexOf is 0-based, so Pos + FindLen - 1 is the 0-based
                    ' index just past the current hit, and hits never overlap. Example: a hit at
                    ' Pos 2 with length 3 resumes the search at index 4.
                    Pos = SearchIn.IndexOf(FindStr, Pos + FindLen - 1) + 1
                End While
            ElseIf Options.IsRegex() Then
                Dim Expr As New Regex(Options.SearchText)
                For Each M As Match In Expr.Matches(Str)
                    For Each Cap As Capture In M.Captures
                        If IsValidMatch(Str, Options, Cap.Index + 1, Cap.Length) Then
                            Dim Found(2) As Integer
                            Found(0) = Cap.Index + 1
                            Found(1) = Cap.Length
                            RetVal.Add(Found)
                        End If
                    Next
                Next
            End If
            Return RetVal
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Applies three filters in turn. With WholeWord, a character IsAlphaToken accepts just before
    ''' or after the hit rejects it. Unless SearchInComments is set, a hit at or after the first
    ''' unquoted comment marker is rejected. Unless SearchInStrings is set, a hit inside quotes is
    ''' rejected.
    ''' </summary>
    Private Function IsValidMatch(Str As String, Options As SearchOptions, Pos As Integer, MatchLen As Integer) As Boolean
        If Options.WholeWord Then
            If Pos > 1 Then
                Dim Before As String = Mid(Str, Pos - 1, 1)
                If IsAlphaToken(Before) Then Return False
            End If
            If Pos + MatchLen <= Str.Length Then
                Dim After As String = Mid(Str, Pos + MatchLen, 1)
                If IsAlphaToken(After) Then Return False
            End If
        End If
        If Not Options.SearchInComments Then
            Dim CommentPos As Integer
            If Options.IsVbMode() Then
                ' VB mode looks for two markers in the uppercased line, trying the second only
                ' when the first is absent. The other mode looks for one marker in the line as it
                ' stands.
                CommentPos = FindUnquotedIndex(Str.ToUpper, StringTable.GetString(2089302903))
                If CommentPos = 0 Then
                    CommentPos = FindUnquotedIndex(Str.ToUpper, StringTable.GetString(2089359176))
                End If
            Else
                CommentPos = FindUnquotedIndex(Str, StringTable.GetString(2089373774))
            End If
            If CommentPos > 0 AndAlso Pos >= CommentPos Then Return False
        End If
        If Not Options.SearchInStrings AndAlso IsInsideQuotes(Str, Pos) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Scans the characters up to and including the one at 1-based Pos, toggling on each quote not
    ''' preceded by a backslash, and returns whether a quote is still open. Two comment characters
    ''' in a row outside quotes end the scan with False. A Pos past the end throws, is shown, and
    ''' also gives False.
    ''' </summary>
    Private Function IsInsideQuotes(Str As String, Pos As Integer) As Boolean
        Dim ch As Char
        Dim InQuote As Boolean
        Dim LastCh As Char
        Dim i As Integer
        Try
            LastCh = " "c
            InQuote = False
            For i = 0 To Pos - 1
                ch = Str.Chars(i)
                If ch = StringTable.GetString(2089379757) Then
                    If LastCh <> "\"c Then
                        If Not InQuote Then
                            InQuote = True
                        Else
                            InQuote = False
                        End If
                    End If
                ElseIf ch = StringTable.GetString(2089302629) AndAlso LastCh = StringTable.GetString(2089302629) AndAlso Not InQuote Then
                    Return False
                End If
                LastCh = ch
            Next
            Return InQuote
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the uppercased token falls in either of two inclusive StringTable ranges, compared
    ''' as strings. Callers pass single characters, so in practice this is a character-range test.
    ''' </summary>
    Public Function IsAlphaToken(ByVal Token As String) As Boolean
        Dim UpperToken As String = Token.ToUpper
        If (UpperToken >= StringTable.GetString(2089289880) AndAlso UpperToken <= StringTable.GetString(2089289992)) OrElse
            (UpperToken >= StringTable.GetString(2089371804) AndAlso UpperToken <= StringTable.GetString(2089289888)) Then
            Return True
        End If
        Return False
    End Function

#End Region

#Region " Installed versions "

    ''' <summary>
    ''' Reads framework version subkeys from two registry locations under LocalMachine. Each subkey
    ''' matching the name pattern adds its name, minus the first character, to NetFrameworkList and
    ''' may set a HasDotNet flag. The 4.0 subkey also opens an install subkey and sets
    ''' HasDotNet40Full when a value there matches a pattern. Keys opened here are closed after use.
    ''' </summary>
    Public Sub LoadNetFrameworkRegistry()
        Dim FwKey As RegistryKey
        Dim Versions As Hashtable
        Dim Version As String
        Dim VersionKey, InstallKey As RegistryKey
        Try
            NetFrameworkList = String.Empty
            FwKey = Registry.LocalMachine.OpenSubKey(StringTable.GetString(2089302892))
            Versions = New Hashtable
            If FwKey IsNot Nothing Then
                For Each KeyName As String In FwKey.GetSubKeyNames
                    If KeyName Like StringTable.GetString(2089302970) Then
                        Version = Mid(KeyName, 2)
                        NetFrameworkList = NetFrameworkList & StringTable.GetString(2089302961) & Version
                        If Not Versions.ContainsKey(Version) Then
                            Versions.Add(Version, String.Empty)
                        End If
                        If KeyName Like StringTable.GetString(2089302952) Then
                            HasDotNet11 = True
                        ElseIf KeyName Like StringTable.GetString(2089302942) Then
                            HasDotNet20 = True
                        ElseIf KeyName Like StringTable.GetString(2089302932) Then
                            HasDotNet35 = True
                        ElseIf KeyName Like StringTable.GetString(2089302922) Then
                            HasDotNet40 = True
                            VersionKey = FwKey.OpenSubKey(KeyName)
                            If VersionKey IsNot Nothing Then
                                InstallKey = VersionKey.OpenSubKey(StringTable.GetString(2089302912))
                                If InstallKey IsNot Nothing AndAlso InstallKey.GetValue(StringTable.GetString(2089385976)) Like StringTable.GetString(2089303027) Then
                                    HasDotNet40Full = True
                                End If
                                If InstallKey IsNot Nothing Then InstallKey.Close()
                                VersionKey.Close()
                            End If
                        End If
                    End If
                Next
                FwKey.Close()
            End If
            ' The second location adds only versions not already seen in the first, as tracked by
            ' the Versions table, so a version present in both is listed once.
            FwKey = Registry.LocalMachine.OpenSubKey(StringTable.GetString(2089303016))
            If FwKey IsNot Nothing Then
                For Each KeyName As String In FwKey.GetSubKeyNames
                    If KeyName Like StringTable.GetString(2089302970) Then
                        Version = Mid(KeyName, 2)
                        If Not Versions.ContainsKey(Version) Then
                            NetFrameworkList = NetFrameworkList & StringTable.GetString(2089302961) & Version
                            If KeyName Like StringTable.GetString(2089302952) Then
                                HasDotNet11 = True
                            ElseIf KeyName Like StringTable.GetString(2089302942) Then
                                HasDotNet20 = True
                            ElseIf KeyName Like StringTable.GetString(2089302932) Then
                                HasDotNet35 = True
                            ElseIf KeyName Like StringTable.GetString(2089302922) Then
                                HasDotNet40 = True
                                VersionKey = FwKey.OpenSubKey(KeyName)
                                If VersionKey IsNot Nothing Then
                                    InstallKey = VersionKey.OpenSubKey(StringTable.GetString(2089302912))
                                    If InstallKey IsNot Nothing AndAlso InstallKey.GetValue(StringTable.GetString(2089385976)) Like StringTable.GetString(2089303027) Then
                                        HasDotNet40Full = True
                                    End If
                                    If InstallKey IsNot Nothing Then InstallKey.Close()
                                    VersionKey.Close()
                                End If
                            End If
                        End If
                    End If
                Next
                FwKey.Close()
            End If
            ' Every entry is prefixed with the same joining text, so the list can start with it.
            ' When the list matches a pattern, its first two characters are dropped. Three display
            ' substitutions follow, and the full-install marker is appended last.
            If NetFrameworkList Like StringTable.GetString(2089296951) Then
                NetFrameworkList = Mid(NetFrameworkList, 3)
            End If
            NetFrameworkList = Replace(NetFrameworkList, StringTable.GetString(2089296941), StringTable.GetString(2089296926))
            NetFrameworkList = Replace(NetFrameworkList, StringTable.GetString(2089296916), StringTable.GetString(2089375835))
            NetFrameworkList = Replace(NetFrameworkList, StringTable.GetString(2089296900), StringTable.GetString(2089297015))
            If HasDotNet40Full Then
                NetFrameworkList &= StringTable.GetString(2089297005)
            End If
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when the registry value contains the StringTable text. A missing key or value throws
    ''' inside the expression; the error is shown and True is returned. Only a readable value that
    ''' lacks the text gives False.
    ''' </summary>
    Public Function HasNetFrameworkValue() As Boolean
        Try
            If InStr(Registry.LocalMachine.OpenSubKey(StringTable.GetString(2089296993)).GetValue(StringTable.GetString(2089297068)).ToString, StringTable.GetString(2089297051)) > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Prepares but does not start a process for the version's installed server path. The arguments
    ''' are the quoted project path, Options and the output path. The caller must call Start and
    ''' then read the file at OutputPath. Nothing is returned when the version has no install path
    ''' or setup throws.
    ''' </summary>
    Public Function BuildSetupProcess(ProjectPath As String, Version As VisualStudioVersionEnum, Id As Integer, ByRef OutputPath As String, Options As String) As Process
        Dim Arguments As String
        Dim Proc As Process
        Dim StartInfo As ProcessStartInfo
        Dim ExePath As String
        Try
            ExePath = GetInstallPath(Version)
            If ExePath = String.Empty Then Return Nothing
            OutputPath = GetSharedConfigPath(Id)
            ' An existing output file is deleted first, so a result left by an earlier run cannot
            ' be read as this one's. Otherwise the output folder is created.
            If IO.File.Exists(OutputPath) Then
                IO.File.Delete(OutputPath)
            Else
                EnsureParentDirectory(OutputPath)
            End If
            Arguments = StringTable.GetString(2089379757) & ProjectPath & StringTable.GetString(2089297041) & Options & StringTable.GetString(2089297025) & OutputPath & StringTable.GetString(2089379757)
            StartInfo = New ProcessStartInfo(ExePath, Arguments)
            StartInfo.CreateNoWindow = True
            Proc = New Process
            Proc.StartInfo = StartInfo
            Return Proc
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Undetermined and any unlisted value fall through the Select and return String.Empty.
    ''' </summary>
    Public Function GetInstallPath(Version As VisualStudioVersionEnum) As String
        Try
            Dim InstallPath As String = String.Empty
            Select Case Version
                Case VisualStudioVersionEnum.VS2003
                    InstallPath = VsPath2003
                Case VisualStudioVersionEnum.VS2005
                    InstallPath = VsPath2005
                Case VisualStudioVersionEnum.VS2008
                    InstallPath = VsPath2008
                Case VisualStudioVersionEnum.VS2010
                    InstallPath = VsPath2010
                Case VisualStudioVersionEnum.VS2012
                    InstallPath = VsPath2012
                Case VisualStudioVersionEnum.VS2013
                    InstallPath = VsPath2013
            End Select
            Return InstallPath
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Machine-wide counterpart of BuildConfigPath, placed under the common application data folder
    ''' and keyed by Id.
    ''' </summary>
    Public Function GetSharedConfigPath(Id As Integer) As String
        Dim Str As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & StringTable.GetString(2089297139) & Id & StringTable.GetString(2089379833)
        Return Str
    End Function

    ''' <summary>
    ''' Lists the matches in DirPath before those in its subfolders, depth-first. Nothing catches
    ''' GetFiles or GetDirectories errors, so an unreadable folder anywhere below throws to the
    ''' caller.
    ''' </summary>
    Public Function FindFilesRecursive(DirPath As String, Pattern As String) As ArrayList
        Dim RetVal As New ArrayList
        For Each FoundFile As String In IO.Directory.GetFiles(DirPath, Pattern)
            RetVal.Add(FoundFile)
        Next
        For Each SubDir As String In IO.Directory.GetDirectories(DirPath)
            For Each FoundFile As String In FindFilesRecursive(SubDir, Pattern)
                RetVal.Add(FoundFile)
            Next
        Next
        Return RetVal
    End Function

    ''' <summary>
    ''' A missing environment variable yields Nothing, and the concatenation then returns just the
    ''' suffix.
    ''' </summary>
    Public Function GetUserProfileRoot() As String
        Dim Str As String = Environment.GetEnvironmentVariable(StringTable.GetString(2089297108))
        Return Str & StringTable.GetString(2089297095)
    End Function

    ''' <summary>
    ''' Looks at each matching file under the profile root that has at least five path segments,
    ''' taking the fourth segment as the scope and the fifth as the kind. EntryPath is the file path
    ''' with the pattern text removed. The kind picks a field pair; a scope equal to one StringTable
    ''' value chooses Primary, and anything else chooses Secondary.
    ''' </summary>
    Public Sub ReadInstalledVersionEntries()
        Dim Parts() As String
        Dim EntryPath, Scope, Kind As String
        For Each FilePath As String In FindFilesRecursive(GetUserProfileRoot(), StringTable.GetString(2089297202))
            Parts = Split(FilePath, StringTable.GetString(2089372869))
            If Parts.Length >= 5 Then
                Scope = Parts(3)
                Kind = Parts(4)
                EntryPath = Replace(FilePath, StringTable.GetString(2089297202), String.Empty)
                If Kind Like StringTable.GetString(2089297188) Then
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryIdePath = EntryPath
                    Else
                        SecondaryIdePath = EntryPath
                    End If
                ElseIf Kind Like StringTable.GetString(2089297161) Then
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryLibPath = EntryPath
                    Else
                        SecondaryLibPath = EntryPath
                    End If
                ElseIf Kind Like StringTable.GetString(2089297278) Then
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryIncludePath = EntryPath
                    Else
                        SecondaryIncludePath = EntryPath
                    End If
                ElseIf Kind Like StringTable.GetString(2089297267) Then
                    ' This kind sets both the Bin and Tools paths. Files are visited in
                    ' FindFilesRecursive order and later ones overwrite earlier ones. A Tools
                    ' entry found after this one therefore wins the Tools field, while one found
                    ' before it is overwritten.
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryBinPath = EntryPath
                        PrimaryToolsPath = EntryPath
                    Else
                        SecondaryBinPath = EntryPath
                        SecondaryToolsPath = EntryPath
                    End If
                ElseIf Kind Like StringTable.GetString(2089297255) Then
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryToolsPath = EntryPath
                    Else
                        SecondaryToolsPath = EntryPath
                    End If
                ElseIf Kind Like StringTable.GetString(2089297243) Then
                    If Scope = StringTable.GetString(2089297177) Then
                        PrimaryRefPath = EntryPath
                    Else
                        SecondaryRefPath = EntryPath
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks up each version's server path through its registered program id and appends that
    ''' version's name to InstalledVersionNames when a path is found. When the finished list matches
    ''' a pattern, its first character is dropped. This method also clears NetFrameworkList, so
    ''' LoadNetFrameworkRegistry must be called afterwards.
    ''' </summary>
    Public Sub DetectInstalledVersions()
        Try
            InstalledVersionNames = String.Empty
            NetFrameworkList = String.Empty
            VsPath2003 = ReadRegisteredServerPath(StringTable.GetString(2089297230))
            If VsPath2003 <> String.Empty Then
                InstalledVersionNames = StringTable.GetString(2089375879)
            End If
            VsPath2005 = ReadRegisteredServerPath(StringTable.GetString(2089297325))
            If VsPath2005 <> String.Empty Then
                InstalledVersionNames &= StringTable.GetString(2089297292)
            End If
            VsPath2008 = ReadRegisteredServerPath(StringTable.GetString(2089297407))
            If VsPath2008 <> String.Empty Then
                InstalledVersionNames &= StringTable.GetString(2089297374)
            End If
            VsPath2010 = ReadRegisteredServerPath(StringTable.GetString(2089297361))
            If VsPath2010 <> String.Empty Then
                InstalledVersionNames &= StringTable.GetString(2089297455)
            End If
            VsPath2012 = ReadRegisteredServerPath(StringTable.GetString(2089297442))
            If VsPath2012 <> String.Empty Then
                InstalledVersionNames &= StringTable.GetString(2089297408)
            End If
            VsPath2013 = ReadRegisteredServerPath(StringTable.GetString(2089297523))
            If VsPath2013 <> String.Empty Then
                InstalledVersionNames &= StringTable.GetString(2089297489)
            End If
            If InstalledVersionNames Like StringTable.GetString(2089297476) Then
                InstalledVersionNames = Mid(InstalledVersionNames, 2)
            End If
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes an Object and converts it with CStr. File.Delete does not throw when the file is
    ''' already absent, so that case still returns True. Other failures are shown and return False.
    ''' </summary>
    Public Function TryDeleteFile(FilePath As Object) As Boolean
        Try
            IO.File.Delete(CStr(FilePath))
            Return True
        Catch ex As Exception
            ProjectHelpers.ShowError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the class id from the ProgId key's default value, then reads the default value of a
    ''' key built from a prefix, that id and a suffix. An empty result retries with a second prefix.
    ''' A missing key makes the next GetValue throw; this is caught silently and String.Empty is
    ''' returned.
    ''' </summary>
    Private Function ReadRegisteredServerPath(ProgId As String) As String
        Try
            Dim ClassId, ServerPath As String
            Dim Key As RegistryKey = Registry.ClassesRoot.OpenSubKey(ProgId)
            ClassId = CStr(Key.GetValue(String.Empty))
            Key.Close()
            Key = Registry.ClassesRoot.OpenSubKey(StringTable.GetString(2089297595) & ClassId & StringTable.GetString(2089297582))
            ServerPath = CStr(Key.GetValue(String.Empty))
            Key.Close()
            If ServerPath = String.Empty Then
                Key = Registry.ClassesRoot.OpenSubKey(StringTable.GetString(2089297561) & ClassId & StringTable.GetString(2089297582))
                ServerPath = CStr(Key.GetValue(String.Empty))
                Key.Close()
            End If
            Return ServerPath
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Cast from the database integer in LookupComponentSeverity; a lower number means more severe.
    ''' </summary>
    Public Enum Severity As Integer
        Critical = 1
        High = 2
        Medium = 3
        Low = 4
    End Enum

    ''' <summary>
    ''' One entry produced by CollectVsProjectFiles: a path, and whether its node has dependency
    ''' descendants.
    ''' </summary>
    Public Structure ReferenceInfo
        Public FilePath As String
        Public HasDependencies As Boolean
    End Structure

    ''' <summary>
    ''' Cast from the integer LookupIssuePriority reads; 1 is the highest priority.
    ''' </summary>
    Public Enum Priority As Integer
        Critical = 1
        High = 2
        Medium = 3
        Low = 4
    End Enum

    ''' <summary>
    ''' LookupIssuePriority sends these numeric values to the database, so they act as stored keys.
    ''' Gaps in the numbering are left open, and existing values must not change.
    ''' </summary>
    Public Enum UpgradeIssueKind As Integer
        Untyped_Argument = 1
        Untyped_Constant = 2
        File_Option_Strict_Off = 3
        Function_Name_Assignment = 4
        Project_Option_Strict_Off = 5
        Project_Option_Explicit_Off = 6
        Untyped_Property = 7
        Untyped_Function = 9
        Property_Name_Assignment = 10
        File_Option_Explicit_Off = 11
        Untyped_Variable = 12
        Empty_File = 13
        Import_Alias = 14
        Add_Handler = 15
        Complex_Case = 16
        Complex_Conditional_If = 17
        Delegate_Declaration = 18
        Erase_Statement = 19
        Event_Declaration = 20
        Exit_Function = 21
        Exit_Property = 22
        Raise_Event = 23
        [ReDim] = 24
        Remove_Handler = 25
        Missing_Assembly = 26
        [MyClass] = 27
        Event_in_Interface = 28
        Complex_Conditional_ElseIf = 29
        Parameterized_Property = 31
        On_Error_Goto_Label = 32
        On_Error_Goto_1 = 33
        On_Error_Goto_0 = 34
        On_Error_Resume_Next = 35
        Enum_in_Interface = 36
        No_VB_Files_in_Project = 37
        Project_File_Not_Found = 38
        Invalid_Project_File = 39
        Interface_Implementation_Method_Different_Name = 40
        Qualified_Nested_Namespace = 41
        Resume_Next = 45
        [Resume] = 46
        Net_Framework_11_Not_Found = 47
        Net_Framework_20_Not_Found = 48
        Net_Framework_35_Not_Found = 49
        Net_Framework_40_Not_Found = 50
        Untyped_Using_Variable = 51
        Net_Framework_45_Not_Found = 52
        Net_Framework_451_Not_Found = 52
    End Enum

    ''' <summary>
    ''' Ordered oldest to newest, so DetectVersionFromProject can compare versions numerically.
    ''' Undetermined is the largest value and must be tested separately.
    ''' </summary>
    Public Enum VisualStudioVersionEnum As Integer
        VS2003 = 0
        VS2005 = 1
        VS2008 = 2
        VS2010 = 3
        VS2012 = 4
        VS2013 = 5
        Undetermined = 6
    End Enum

End Module
