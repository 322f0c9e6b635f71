' Works out which project format a file belongs to, rewrites text files against a shared list of
' entries, walks XML project documents, and reads the registry and disk for installed tools.
' DetectVersionCached calls DetectProjectVersion, which reads through ReadAllTextRetry and
' searches upward with FindFirstFileUpward; results are cached per path. Text rewriting runs
' ReadLinesOrDefault, ReplaceInList, ReplaceEntry, FindMatches and IsValidMatch, then WriteLines.
' GetInstallPath and StartSetupProcess read public fields filled by LoadVersionPaths,
' ReadRegistryVersions and ScanInstalledVersions, so those loaders run first. LoadVersionPaths
' also clears InstalledFrameworkNames, so it must precede ReadRegistryVersions.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Microsoft.Win32

Partial Public Module VisualStudioDetection

    ''' <summary>
    ''' Set by DetectFrameworkKind from the executing assembly's full name; it stays NoVersion when
    ''' no pattern fits.
    ''' </summary>
    Public CurrentFramework As FrameworkKind
    ''' <summary>
    ''' These flags are only ever set to True, by ReadRegistryVersions, and nothing in this module
    ''' resets them, so a value found on an earlier call survives later calls.
    ''' </summary>
    Public HasNetFx2Key As Boolean
    Public HasNetFx3Key As Boolean
    Public HasNetFx35Key As Boolean
    Public HasNetFx4Key As Boolean
    Public HasNetFx45Release As Boolean
    Public HasLegacyFlag As Boolean
    ''' <summary>
    ''' Built by ReadRegistryVersions as a separator-joined list of version names; LoadVersionPaths
    ''' also clears it.
    ''' </summary>
    Public InstalledFrameworkNames As String
    ''' <summary>
    ''' Filled by LoadVersionPaths through ReadClassesRootPath; each stays empty when its registry
    ''' lookup fails, and GetInstallPath maps a VisualStudioVersion onto one of them.
    ''' </summary>
    Public Vs2003InstallPath As String
    Public Vs2005InstallPath As String
    Public Vs2008InstallPath As String
    Public Vs2010InstallPath As String
    Public Vs2012InstallPath As String
    Public Vs2013InstallPath As String
    ''' <summary>
    ''' Built by LoadVersionPaths by appending one fragment per install path that was found.
    ''' </summary>
    Public InstalledVersionsText As String
    ''' <summary>
    ''' Lazily created by GetKnownNames, or replaced wholesale by SetKnownNames; Nothing means it
    ''' will be rebuilt from KnownNames on the next read.
    ''' </summary>
    Private m_migrationIssues As Hashtable

    Public Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    ''' <summary>
    ''' GetWorkDirectory appends this folder name under the local application data folder;
    ''' BuildLogPath, BuildPathWithSuffix and the temporary file cleanup all use that folder.
    ''' </summary>
    Public WorkFolderName As String = StringDecoder.Decode(-47605463)
    Public ProcessWaitMilliseconds As Integer = 2000
    Public MaxRetryCount As Integer = 15
    ''' <summary>
    ''' Written only by UpdateIsNotDebugBuild, as the inverse of Globals._isVerbose.
    ''' </summary>
    Public IsNotDebugBuild As Boolean = False
    Public TempFileExtension As String = StringDecoder.Decode(-47605470)
    Public ConfigFileName As String = StringDecoder.Decode(-47605455)
    ''' <summary>
    ''' A fixed trim set used by TrimWhitespace, so the characters removed do not depend on
    ''' String.Trim's default set; Chr(160) is the only non-ASCII member.
    ''' </summary>
    Public TrimCharacters As Char() = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.VerticalTab, ControlChars.FormFeed, ControlChars.Cr, " "c, Chr(160)}
    Public LogFileName As String = StringDecoder.Decode(-47605496)
    Public UseFallbackPath As Boolean = False
    Public SetupExecutableName As String = StringDecoder.Decode(-47605393)
    Public Vs2003IdePath As String = String.Empty
    Public Vs2003CompilerPath As String = String.Empty
    Public Vs2005IdePath As String = String.Empty
    Public Vs2008IdePath As String = String.Empty
    Public Vs2008CompilerPath As String = String.Empty
    Public Vs2010IdePath As String = String.Empty
    Public Vs2003ToolsPath As String = String.Empty
    Public Vs2003CompilerAltPath As String = String.Empty
    Public Vs2005CompilerPath As String = String.Empty
    Public Vs2010CompilerPath As String = String.Empty
    Public Vs2010ToolsPath As String = String.Empty
    Public Vs2012ToolsPath As String = String.Empty
    ''' <summary>
    ''' Seeds GetKnownNames: each entry becomes a Hashtable key with value 0. Because Hashtable.Add
    ''' throws on a repeated key, two equal entries here would make the first GetKnownNames call
    ''' fail.
    ''' </summary>
    Public KnownNames As String() = New String() {StringDecoder.Decode(-47605430), StringDecoder.Decode(-47605413), StringDecoder.Decode(-47605422), StringDecoder.Decode(-47605337), StringDecoder.Decode(-47605320), StringDecoder.Decode(-47605364), StringDecoder.Decode(-47605375), StringDecoder.Decode(-47605350), StringDecoder.Decode(-47605266), StringDecoder.Decode(-47605277), StringDecoder.Decode(-47605263), StringDecoder.Decode(-47605307), StringDecoder.Decode(-47605287), StringDecoder.Decode(-47605202), StringDecoder.Decode(-47605188), StringDecoder.Decode(-47605198), StringDecoder.Decode(-47605245), StringDecoder.Decode(-47605222), StringDecoder.Decode(-47605143), StringDecoder.Decode(-47605150), StringDecoder.Decode(-47605129), StringDecoder.Decode(-47605173), StringDecoder.Decode(-47605160), StringDecoder.Decode(-47605073), StringDecoder.Decode(-47605085), StringDecoder.Decode(-47605071), StringDecoder.Decode(-47605115), StringDecoder.Decode(-47605095), StringDecoder.Decode(-47605101), StringDecoder.Decode(-47605023), StringDecoder.Decode(-47604998), StringDecoder.Decode(-47605043), StringDecoder.Decode(-47605054), StringDecoder.Decode(-47605035), StringDecoder.Decode(-47604945), StringDecoder.Decode(-47604929), StringDecoder.Decode(-47604980), StringDecoder.Decode(-47604985), StringDecoder.Decode(-47604968), StringDecoder.Decode(-47604883), StringDecoder.Decode(-47604867), StringDecoder.Decode(-47604873), StringDecoder.Decode(-47604920), StringDecoder.Decode(-47604897), StringDecoder.Decode(-47604820), StringDecoder.Decode(-47604826), StringDecoder.Decode(-47604809), StringDecoder.Decode(-47604854), StringDecoder.Decode(-47604840), StringDecoder.Decode(-47604760), StringDecoder.Decode(-47604737), StringDecoder.Decode(-47604788), StringDecoder.Decode(-47604794), StringDecoder.Decode(-47604779), StringDecoder.Decode(-47604695), StringDecoder.Decode(-47604676), StringDecoder.Decode(-47604688), StringDecoder.Decode(-47604729), StringDecoder.Decode(-47604714), StringDecoder.Decode(-47604635), StringDecoder.Decode(-47604616), StringDecoder.Decode(-47604657), StringDecoder.Decode(-47604670), StringDecoder.Decode(-47604649), StringDecoder.Decode(-47604565), StringDecoder.Decode(-47604548), StringDecoder.Decode(-47604554), StringDecoder.Decode(-47604603), StringDecoder.Decode(-47604578), StringDecoder.Decode(-47604590), StringDecoder.Decode(-47604510), StringDecoder.Decode(-47604495), StringDecoder.Decode(-47604540), StringDecoder.Decode(-47604520), StringDecoder.Decode(-47604434), StringDecoder.Decode(-47604445), StringDecoder.Decode(-47604432)}
    ''' hash table of vb file to version
    Private m_vsversionTable As New Hashtable
    ''' <summary>
    ''' Memo tables for GetPriority and GetSeverity, keyed by the enum value; once filled, an entry
    ''' is never removed, so a changed database value is not seen again in this process.
    ''' </summary>
    Private m_priorityTable As New Hashtable
    Private m_severityTable As New Hashtable
    ''' <summary>
    ''' Holds one path only: the last folder that DirectoryExistsCached saw exist or that
    ''' CreateDirectorySafe tried to create.
    ''' </summary>
    Private m_filessEnsured As String = String.Empty

    ''' <summary>
    ''' The table is built once on first use; later calls return the same instance, so callers that
    ''' add or remove keys change what IsKnownName answers for everyone.
    ''' </summary>
    Public Function GetKnownNames() As Hashtable
        If m_migrationIssues Is Nothing Then
            m_migrationIssues = New Hashtable
            For Each issue As String In KnownNames
                m_migrationIssues.Add(issue, 0)
            Next
        End If
        Return m_migrationIssues
    End Function

    ''' <summary>
    ''' Stores the caller's table reference itself, so later edits by either side are shared;
    ''' passing Nothing makes the next GetKnownNames rebuild from KnownNames.
    ''' </summary>
    Public Sub SetKnownNames(ByVal issues As Hashtable)
        m_migrationIssues = issues
    End Sub

    Public Function IsKnownName(ByVal issue As String) As Boolean
        ' Hashtable.Contains throws on a Nothing key, so Nothing is answered here instead.
        If issue Is Nothing Then Return False
        Return GetKnownNames.Contains(issue)
    End Function

    ''' <summary>
    ''' Combines two sources: a version guessed from the file's own text and path, and the version
    ''' of the first solution file found in its folder or any parent. The newer of the two wins (see
    ''' the finding label). Results are cached per path for the life of the process, so a file
    ''' edited after its first lookup keeps its first answer. Any exception is logged and gives
    ''' Undetermined without caching.
    ''' </summary>
    Public Function DetectProjectVersion(ByVal file As String) As VisualStudioVersion
        Try
            If file Is Nothing Then Return VisualStudioVersion.Undetermined
            ' The cache stores the enum boxed in a Hashtable, so it is read back through CInt and
            ' converted to the return type.
            If m_vsversionTable.Contains(file) Then Return CInt(m_vsversionTable(file))


            Dim contents As String = String.Empty
            Dim v As VisualStudioVersion = VisualStudioVersion.Undetermined

            Dim foldername As String = System.IO.Path.GetDirectoryName(file)

            Dim slnv As VisualStudioVersion = VisualStudioVersion.Undetermined
            '   first check the parent folder for a solution file
            Dim slnfilename As String = FindFirstFileUpward(foldername)
            ' An empty result means no solution file was found in the folder or any parent, and
            ' slnv stays Undetermined.
            If slnfilename <> String.Empty Then
                Dim f As New SolutionFile(slnfilename)
                slnv = f.DetectVisualStudioVersion
            End If

            ' For a missing file v stays Undetermined, so the solution's version (possibly also
            ' Undetermined) is what gets returned and cached.
            If Not System.IO.File.Exists(file) Then
                v = VisualStudioVersion.Undetermined
            Else
                ' read the file and get the contents
                contents = ReadAllTextRetry(file).ToUpper
                ' The text was upper-cased once above, so every probe below must be upper-case;
                ' the checks run newest-first and the first hit jumps straight to the final
                ' comparison.
                If InStr(contents, "VISUAL BASIC 2013") > 0 Then
                    v = VisualStudioVersion.VS2013
                ElseIf InStr(contents, "Visual Basic 2012".ToUpper) > 0 Then
                    v = VisualStudioVersion.VS2012
                ElseIf InStr(contents, "VISUAL BASIC 2012") > 0 Then
                    v = VisualStudioVersion.VS2012
                ElseIf InStr(contents, StringDecoder.Decode(-47604345)) > 0 Then
                    v = VisualStudioVersion.VS2008
                ElseIf InStr(contents, StringDecoder.Decode(-47604242)) <> 0 Then
                    v = VisualStudioVersion.VS2010
                Else
                    ' The probe text is 18 characters long, so i + 18 is the first character after
                    ' the opening quote. For example, PRODUCTVERSION = "9.00.21022" gives s =
                    ' 9.00.21022" and so on; it fails "9.0.*" because its fourth character is 0,
                    ' not a dot, and matches "9.00.*", giving VS2008. That is why "9.0.*" and
                    ' "9.00.*" can sit side by side without shadowing each other.
                    Dim i As Integer = InStr(contents, "PRODUCTVERSION = """)
                    ' InStr gives 0 when absent, which converts to False; any positive position
                    ' counts as found.
                    If i Then
                        Dim s As String = Mid(contents, i + 18)
                        If s Like "8.0.*" Then
                            v = VisualStudioVersion.VS2003
                            GoTo finding
                        ElseIf s Like "9.0.*" Then
                            v = VisualStudioVersion.VS2005
                            GoTo finding
                        ElseIf s Like "9.00.*" Then
                            v = VisualStudioVersion.VS2008
                            GoTo finding
                        ElseIf s Like "10.00.*" Then
                            v = VisualStudioVersion.VS2010
                            GoTo finding
                        End If
                    End If
                    ' Same mapping as the product version, but the 14-character probe is followed
                    ' by quote-stripping and Trim, so a value such as "8.0.x" with stray quotes or
                    ' spaces still matches and gives VS2003.
                    i = InStr(contents, "SCCAUXPATH = """)
                    If i Then
                        Dim s As String = Mid(contents, i + 14).Replace(""""c, " "c).Trim
                        If s Like "8.0.*" Then
                            v = VisualStudioVersion.VS2003
                            GoTo finding
                        ElseIf s Like "9.0.*" Then
                            v = VisualStudioVersion.VS2005
                            GoTo finding
                        ElseIf s Like "9.00.*" Then
                            v = VisualStudioVersion.VS2008
                            GoTo finding
                        ElseIf s Like "10.00.*" Then
                            v = VisualStudioVersion.VS2010
                            GoTo finding
                        End If
                    End If

                    ' Project type GUIDs are upper-case hex, matching the upper-cased contents.
                    ' Three GUID groups are tried in order; within a group the first GUID found
                    ' decides, and the file's path is then searched for the same text
                    ' VersionToString returns for a version to tell versions apart.
                    Dim vbprojstrings() As String = New String() {"6CBCBC00-29F7-11D4-BCA1-00B0D0222C2E",
                                                                    "3B3ACC60-B1AD-4C68-BC23-8A0F45F049D0",
                                                                    "784D9A7B-ABA1-40FF-9B80-5CD5DBAAA779",
                                                                    "FAE04EC0-301F-11D3-BF4B-00C04F79EFBC",
                                                                    "E409BB1C-6EDF-424B-8BCD-59B3FADC8387",
                                                                    "1A85AF96-8BAF-404D-AADE-E9CEC04818F7",
                                                                    "FEE05EF0-FCC6-4B88-B975-DD83D24CF04F",
                                                                    "F184B08F-C81C-45F6-A57F-5ABD9991F28F"}

                    For Each str As String In vbprojstrings
                        If InStr(contents, str) > 0 Then
                            ' The marker is the text VersionToString gives for VS2010; the path is
                            ' searched as given, not upper-cased, so this test is case-sensitive.
                            If InStr(file, StringDecoder.Decode(-47604008)) > 0 Then
                                v = VisualStudioVersion.VS2010
                            Else
                                v = VisualStudioVersion.VS2008
                            End If
                            GoTo finding
                        End If
                    Next

                    vbprojstrings = New String() {"1950A66B-7EF3-4F4E-8F91-E4B4CCC8EDAC",
                                                  "AB322303-2255-41AE-BAC2-5DBD4AC9BF3E",
                                                  "50E47DD7-31D9-41E3-AEDE-5A93A0B956F9"}

                    For Each str As String In vbprojstrings
                        If InStr(contents, str) > 0 Then
                            If InStr(file, StringDecoder.Decode(-47604008)) > 0 Then
                                v = VisualStudioVersion.VS2010
                            ElseIf InStr(file, StringDecoder.Decode(-47603899)) > 0 Then
                                v = VisualStudioVersion.VS2008
                            Else
                                v = VisualStudioVersion.VS2005
                            End If
                            GoTo finding
                        End If
                    Next

                    vbprojstrings = New String() {"FD009157-FF00-11D1-BDFE-00C04FB9602C",
                                                  "93E3FAA3-7DCD-4DC9-9E73-D71FD11DBB5C",
                                                  "8976A460-FE5A-4035-A1B2-DAE3AEBBACE0",
                                                  "1257DA57-C6BF-4DB5-B029-75A82D1042D1"}

                    ' Any GUID of this last group gives VS2003 whatever the path contains.
                    For Each str As String In vbprojstrings
                        If InStr(contents, str) > 0 Then
                            v = VisualStudioVersion.VS2003
                            GoTo finding
                        End If
                    Next

                    ' With no textual clue at all the path alone decides, testing the
                    ' VersionToString texts for VS2010, VS2008, VS2005 and VS2003 in that order;
                    ' if none is present a warning is raised and VS2008 is assumed.
                    If InStr(file, StringDecoder.Decode(-47604008)) > 0 Then
                        v = VisualStudioVersion.VS2010
                    ElseIf InStr(file, StringDecoder.Decode(-47603899)) > 0 Then
                        v = VisualStudioVersion.VS2008
                    ElseIf InStr(file, StringDecoder.Decode(-47603840)) > 0 Then
                        v = VisualStudioVersion.VS2005
                    ElseIf InStr(file, StringDecoder.Decode(-47603819)) > 0 Then
                        v = VisualStudioVersion.VS2003
                    Else
                        Diagnostics2.WarningHandleError()
                        v = VisualStudioVersion.VS2008
                    End If
                End If
            End If
finding:
            ' The enum is ordered oldest to newest with Undetermined last, so slnv <= v keeps the
            ' file's own answer only when the solution is not newer. Example: file VS2008 (2),
            ' solution VS2010 (3): 3 <= 2 fails, so VS2010 is returned and cached. File
            ' Undetermined (6), solution VS2005 (1): the first test fails on v, so VS2005 wins.
            If slnv = VisualStudioVersion.Undetermined OrElse (v <> VisualStudioVersion.Undetermined AndAlso slnv <= v) Then
                ' The Contains guard keeps Hashtable.Add from throwing on a repeated key.
                If Not m_vsversionTable.Contains(file) Then m_vsversionTable.Add(file, v)
                Return v
            End If
            If Not m_vsversionTable.Contains(file) Then m_vsversionTable.Add(file, slnv)
            Return slnv
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return VisualStudioVersion.Undetermined
        End Try
    End Function


    ''' <summary>
    ''' Gives the version texts that ParseVersionName turns back into the same values and that
    ''' DetectProjectVersion searches for in paths; any other value, Undetermined included, gives an
    ''' empty string.
    ''' </summary>
    Public Function VersionToString(ByVal vs As VisualStudioVersion) As String
        Select Case vs
            Case VisualStudioVersion.VS2003
                Return StringDecoder.Decode(-47603819)
            Case VisualStudioVersion.VS2005
                Return StringDecoder.Decode(-47603840)
            Case VisualStudioVersion.VS2008
                Return StringDecoder.Decode(-47603899)
            Case VisualStudioVersion.VS2010
                Return StringDecoder.Decode(-47604008)
            Case VisualStudioVersion.VS2012
                Return StringDecoder.Decode(-47603730)
            Case VisualStudioVersion.VS2013
                Return StringDecoder.Decode(-47603741)
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Matches the executing assembly's full name (name, version, culture and public key token)
    ''' against each pattern in turn; the first hit wins and returns at once, so pattern order
    ''' decides when two patterns overlap.
    ''' </summary>
    Public Sub DetectFrameworkKind()
        CurrentFramework = FrameworkKind.NoVersion

        Dim v As String = System.Reflection.Assembly.GetExecutingAssembly.FullName
        Select Case True
            Case v Like StringDecoder.Decode(-47603724)
                CurrentFramework = FrameworkKind.VB6
                Return
            Case v Like StringDecoder.Decode(-47603770)
                CurrentFramework = FrameworkKind.NET2003
                Return
            Case v Like StringDecoder.Decode(-47603760)
                CurrentFramework = FrameworkKind.NET2005
                Return
            Case v Like StringDecoder.Decode(-47611870)
                CurrentFramework = FrameworkKind.NET2008
                Return
            Case v Like StringDecoder.Decode(-47611892)
                CurrentFramework = FrameworkKind.NET2010
                Return
        End Select
    End Sub

    ''' <summary>
    ''' The inverse of VersionToString, with one extra spelling also accepted for VS2012; anything
    ''' else, including Nothing, falls to Undetermined.
    ''' </summary>
    Public Function ParseVersionName(ByVal version As String) As VisualStudioVersion
        Select Case version
            Case StringDecoder.Decode(-47603819)
                Return VisualStudioVersion.VS2003
            Case StringDecoder.Decode(-47603840)
                Return VisualStudioVersion.VS2005
            Case StringDecoder.Decode(-47603899)
                Return VisualStudioVersion.VS2008
            Case StringDecoder.Decode(-47604008)
                Return VisualStudioVersion.VS2010
            Case StringDecoder.Decode(-47611874), StringDecoder.Decode(-47603730)
                Return VisualStudioVersion.VS2012
            Case StringDecoder.Decode(-47603741)
                Return VisualStudioVersion.VS2013
            Case Else
                Return VisualStudioVersion.Undetermined
        End Select
    End Function

    ''' <summary>
    ''' Memoised wrapper over LookupSeverity: the database is read once per component and the cached
    ''' Integer is converted back to SeverityLevel. The enum does not check its range, so a database
    ''' value outside 1 to 4 is returned unchanged.
    ''' </summary>
    Public Function GetSeverity(ByVal component As Diagnostics2.ComponentId) As SeverityLevel
        If Not m_severityTable.ContainsKey(component) Then
            m_severityTable.Add(component, LookupSeverity(component))
        End If
        Return CInt(m_severityTable(component))
    End Function

    Private Function LookupSeverity(ByVal component As Diagnostics2.ComponentId) As SeverityLevel
        ' The key is a fixed prefix followed by the component's numeric value, e.g. the prefix
        ' then "7" for a component whose value is 7, so renumbering ComponentId changes which row
        ' is read.
        Dim key As String = StringDecoder.Decode(-47611887) & CInt(component)
        Return ResourceLookup.DatabaseGetInt(key)
    End Function

    ''' <summary>
    ''' Same memoisation as GetSeverity, keyed by UpgradeIssueKind; LookupPriority builds its key
    ''' the same way from the kind's number.
    ''' </summary>
    Public Function GetPriority(ByVal kind As UpgradeIssueKind) As PriorityLevel
        If Not m_priorityTable.ContainsKey(kind) Then
            m_priorityTable.Add(kind, LookupPriority(kind))
        End If
        Return CInt(m_priorityTable(kind))
    End Function

    Private Function LookupPriority(ByVal kind As UpgradeIssueKind) As PriorityLevel
        Dim key As String = StringDecoder.Decode(-47611735) & CInt(kind)
        Return ResourceLookup.DatabaseGetInt(key)
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. For example, Tab &amp; "x" &amp; Chr(160) comes back as
    ''' "x", while inner spaces are kept.
    ''' </summary>
    Public Function TrimWhitespace(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Return text.Trim(TrimCharacters)
    End Function

    ''' <summary>
    ''' Every ArticleProjectEnum value not listed, including an undefined integer cast to the enum,
    ''' throws rather than returning a default text.
    ''' </summary>
    Public Function DescribeKind(ByVal kind As ArticleProjectEnum) As String
        Select Case kind
            Case ArticleProjectEnum.VBProj
                Return StringDecoder.Decode(-47611757)
            Case ArticleProjectEnum.WinVBProj
                Return StringDecoder.Decode(-47611649)
            Case ArticleProjectEnum.VB8Proj
                Return StringDecoder.Decode(-47611710)
            Case ArticleProjectEnum.NoProj
                Return StringDecoder.Decode(-47611610)
            Case ArticleProjectEnum.VB10Proj
                Return StringDecoder.Decode(-47611634)
            Case Else
                Throw New Exception("Unexpected version " & kind)
        End Select
    End Function

    ''' <summary>
    ''' Spells out a general VS version
    ''' </summary>
    Public Function DetectVersionCached(ByVal vs As Integer) As VisualStudioVersion
        ' Both are ByRef outputs of GetSourceFileNameAndOptions below; o carries the stored
        ' version text for this id.
        Dim o As String = String.Empty
        Dim sourcefile As String = String.Empty ' pseudo file name

        ' check if the version is already stored in the db
        Diagnostics2.GetSourceFileNameAndOptions(vs, sourcefile, o)
        ' A stored text that ParseVersionName cannot read counts as not stored, so detection runs
        ' and its result is written back through SetVSVersion, letting the next call skip reading
        ' the file.
        Dim v As VisualStudioVersion = ParseVersionName(o)
        If v = VisualStudioVersion.Undetermined Then
            ' get the version from the source file and store it
            v = DetectProjectVersion(sourcefile)
            Diagnostics2.SetVSVersion(vs, VersionToString(v))
        End If
        Return v
    End Function

    Public Sub RunSingleInstanceCheck()
        ' A failed process count returns however many were counted before the failure, which may
        ' be 0 or 1, and then the cleanup runs.
        If CoutNumberOfRunningCopiesOfTR() > 1 Then
            'We have at least two copies of TR program running. So we 
            ' can not delete any un-needed temporary files.
        Else
            ' No one is running. So we can start the cleaning up process
            ' of deleting the un-needed temporary files.
            DeleteOneDayOldTemporaryFiles()
        End If
    End Sub

    ''' <summary>
    ''' GetProcesses includes the calling process, so when its own name fits the pattern it is
    ''' counted as well, which is why RunSingleInstanceCheck tests for more than one. Names are
    ''' upper-cased before the Like test, so the pattern must be upper-case to match.
    ''' </summary>
    Private Function CoutNumberOfRunningCopiesOfTR() As Integer
        Dim count As Integer = 0
        Try
            Dim prsList As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses
            Dim prs As System.Diagnostics.Process
            For Each prs In prsList
                If prs.ProcessName.ToUpper Like StringDecoder.Decode(-47611536) Then
                    count += 1
                End If
            Next
            Return count
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return count
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file, not one line, and returns it after ShiftCharacterCodes; any read
    ''' failure is logged and gives an empty string, which the cleanup treats as a file to skip.
    ''' </summary>
    Private Function GetLogXmlStartingLine(ByVal logfile As String) As String
        Try
            Using myreader As New StreamReader(logfile)
                Dim temp As String = ShiftCharacterCodes(myreader.ReadToEnd)
                myreader.Close()
                Return temp
            End Using
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Walks the log files in the work folder and deletes those whose decoded contents
    ''' TextValidator.CheckIfFileIsOneDayOld accepts. The counter tracks files in a row that were
    ''' not old enough and is reset by each deletion; on the fifth such file in a row the scan
    ''' stops. Example: old, new, new, new, new, new deletes the first file and stops at the sixth.
    ''' Unreadable files neither delete nor count.
    ''' </summary>
    Private Sub DeleteOneDayOldTemporaryFiles()
        Dim counter As Integer
        Try
            Dim listoflogfiles() As String
            listoflogfiles = Directory.GetFiles(GetWorkDirectory, StringDecoder.Decode(-47611583))
            counter = 0
            For Each logfile As String In listoflogfiles
                Dim currentfileheader As String = GetLogXmlStartingLine(logfile)
                If currentfileheader <> String.Empty Then
                    If TextValidator.CheckIfFileIsOneDayOld(currentfileheader) Then
                        counter = 0
                        Try
                            ' A delete failure is logged and the scan goes on with the next file.
                            File.Delete(logfile)
                        Catch ex As Exception
                            Diagnostics2.HandleError(ex)
                        End Try
                    Else
                        counter += 1
                        If counter > 4 Then
                            Exit For
                        End If
                    End If

                End If

            Next
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Called to refresh the flag after Globals._isVerbose may have changed; verbose mode means
    ''' IsNotDebugBuild is False.
    ''' </summary>
    Public Sub UpdateIsNotDebugBuild()
        Try
            If Globals._isVerbose Then
                IsNotDebugBuild = False
            Else
                IsNotDebugBuild = True
            End If
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the file with the encoding from Globals.GetEncoding and the byte-order-mark flag
    ''' Globals._flagEw, up to five attempts. FileNotFoundException and DirectoryNotFoundException
    ''' derive from IOException, so they must be caught first; they return an empty string at once
    ''' without logging. Any other IOException, such as a sharing conflict, waits 500 ms and
    ''' retries: attempts 1 to 4 sleep, so about two seconds pass before the fifth failure is logged
    ''' and an empty string returned.
    ''' </summary>
    Public Function ReadAllTextRetry(ByVal FileName As String) As String
        Try
            Dim myReader As StreamReader
            Dim counter As Integer = 0
            Do
                Try
                    myReader = New StreamReader(FileName, Globals.GetEncoding(), Globals._flagEw)
                    Exit Do
                Catch exFNF As System.IO.FileNotFoundException
                    Return String.Empty
                Catch exDNF As System.IO.DirectoryNotFoundException
                    Return String.Empty
                Catch exIO As System.IO.IOException
                    counter += 1
                    If counter < 5 Then
                        System.Threading.Thread.Sleep(500)
                        Continue Do
                    End If
                    ' if we can not open the file ...
                    Diagnostics2.HandleError(exIO)
                    Return String.Empty
                End Try
            Loop
            Try
                ' The reader is closed in Finally so a failure in ReadToEnd does not leave the
                ' file open; that failure reaches the outer Catch and gives an empty string.
                Dim content As String = myReader.ReadToEnd
                Return content
            Finally
                myReader.Close()
            End Try
        Catch exp As Exception
            Diagnostics2.HandleError(exp)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Relies on CInt's parsing: a missing file yields an empty string and any non-numeric text
    ''' makes CInt throw, which is not caught here.
    ''' </summary>
    Public Function ReadInt(ByVal FileName As String) As Integer
        ReadInt = CInt(ReadAllTextRetry(FileName))
    End Function

    ''' <summary>
    ''' Creates or overwrites the file using StreamWriter's default UTF-8 encoding, whatever
    ''' encoding ReadAllTextRetry would read it back with.
    ''' </summary>
    Public Sub WriteText(ByVal FileName As String, ByVal Content As String)
        Dim myWriter As New StreamWriter(FileName)
        myWriter.Write(Content)
        myWriter.Close()
    End Sub

    ''' <summary>
    ''' Same overwrite behaviour as WriteText, writing the number as text so ReadInt can parse it
    ''' back.
    ''' </summary>
    Public Sub WriteInt(ByVal FileName As String, ByVal Content As Integer)
        Dim myWriter As New StreamWriter(FileName)
        myWriter.Write(CStr(Content))
        myWriter.Close()

    End Sub

    ''' <summary>
    ''' Takes text, not a path: ReadLinesOrDefault passes file contents. Lines split on CrLf; if
    ''' that gives one piece, a three-character separator is tried instead. Each piece is then split
    ''' on Tab and each of those on "|", flattening everything into one list. Example: "a|b" &amp;
    ''' Tab &amp; "c" &amp; CrLf &amp; "d" gives a, b, c, d. Empty text gives a one-item list
    ''' holding an empty string.
    ''' </summary>
    Public Function SplitToList(ByVal FileName As String) As ArrayList
        Dim myContent As String
        Dim SepChar() As String
        Dim arrList As New ArrayList
        SepChar = Split(FileName, ControlChars.CrLf)
        Dim availableLine As String
        If SepChar.Length = 1 Then
            availableLine = Chr(226) & Chr(128) & Chr(169)
            SepChar = Split(SepChar(0), availableLine)
        End If
        For Each myContent In SepChar
            Dim myTok() As String
            myTok = Split(myContent, ControlChars.Tab)
            For Each Tmp As String In myTok
                arrList.Add(Tmp)
            Next
        Next
        Dim myArrList As New ArrayList
        For Each MyItem As String In arrList
            Dim arrItems As String() = Split(MyItem, "|")
            For Each Str As String In arrItems
                myArrList.Add(Str)
            Next
        Next

        Return myArrList

    End Function

    ''' <summary>
    ''' Writes one item per line, so a list from SplitToList comes back with each token on its own
    ''' line. Items must be strings; any failure is logged and the rest of the list is not written.
    ''' </summary>
    Public Sub WriteLines(ByVal myArray As ArrayList, ByVal FileName As String)
        Try
            Using myWriter As New StreamWriter(FileName)
                For Each item As String In myArray
                    myWriter.WriteLine(item)
                Next
                myWriter.Close()
            End Using
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' When requireOutputFileName is True the ByRef argument receives the whole file text, not a
    ''' name. A missing file reads as an empty string and so yields a one-item list; only an
    ''' exception gives a truly empty list.
    ''' </summary>
    Public Function ReadLinesOrDefault(ByVal inputFileName As String, ByVal requireOutputFileName As Boolean, ByRef outputFileName As String) As ArrayList
        Try
            Dim content As String = ReadAllTextRetry(inputFileName)
            If requireOutputFileName Then
                outputFileName = content
            End If
            Return SplitToList(content)
        Catch ex As Exception
            ' return an empty array
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Get the folder name where the temporary log files are kept
    ''' </summary>
    Public Function GetWorkDirectory() As String
        ' The result always ends in a backslash, so BuildLogPath and BuildPathWithSuffix append
        ' file names directly.
        Dim temp As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & StringDecoder.Decode(-47611483) & WorkFolderName & "\"
        Return temp
    End Function

    ''' <summary>
    ''' Makes sure the folder of the file specified exists
    ''' </summary>
    ''' <param name="parentFolder"></param>
    Public Sub EnsureDirectoryOfPath(ByVal parentFolder As String)
        ' Drops the last backslash-separated segment and rejoins the rest. Example:
        ' "C:\a\b\log.xml" gives "C:\a\b", which CreateDirectory creates along with any missing
        ' parents. A path without a backslash leaves foldername empty and nothing is created;
        ' errors are logged, not thrown.
        Try
            Dim i As String() = Split(parentFolder, "\")
            Dim foldername As String = String.Empty
            For j As Integer = 0 To UBound(i) - 1
                If j = 0 Then
                    foldername = i(j)
                Else
                    foldername = foldername & "\" & i(j)
                End If

            Next
            ' creates the folder if it does not exists
            If foldername <> String.Empty AndAlso Not DirectoryExistsCached(foldername) Then
                CreateDirectorySafe(foldername)
            End If
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A one-entry cache: an exact, case-sensitive repeat of the last remembered path returns True
    ''' without touching the disk; any other path is checked and, if present, becomes the remembered
    ''' one.
    ''' </summary>
    Public Function DirectoryExistsCached(pPath As String) As Boolean
        Try
            If pPath = m_filessEnsured Then Return True
            Dim exists As Boolean = System.IO.Directory.Exists(pPath)
            If exists Then
                m_filessEnsured = pPath
            End If
            Return exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function FileExistsSafe(ByVal fileName As String) As Boolean
        Try
            Dim exists As Boolean = System.IO.File.Exists(fileName)
            Return exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creation errors are swallowed. The path is remembered in Finally, so it is recorded even
    ''' when CreateDirectory throws, and a later DirectoryExistsCached call for the same text
    ''' returns True.
    ''' </summary>
    Public Sub CreateDirectorySafe(ByVal pPath As String)
        Try
            System.IO.Directory.CreateDirectory(pPath)
        Catch ex As Exception
            ' do nothing
        Finally
            m_filessEnsured = pPath
        End Try

    End Sub

    ''' <summary>
    ''' Depth-first, pre-order search that tests the start node first, so the first node in document
    ''' order whose Name equals nodename (case-sensitive, prefix included) is returned. A Nothing
    ''' start node throws inside the Try and gives Nothing after logging.
    ''' </summary>
    Public Function FindXmlNode(ByVal startnode As XmlNode, ByVal nodename As String) As XmlNode
        Try
            If startnode.Name = nodename Then Return startnode
            If startnode.HasChildNodes Then
                Dim i As Integer
                For i = 0 To startnode.ChildNodes.Count - 1
                    Dim temp As XmlNode = FindXmlNode(startnode.ChildNodes.Item(i), nodename)
                    If Not IsNothing(temp) Then
                        Return temp
                    End If
                Next
            End If
            Return Nothing
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one ResourceMap per descendant element with the given name, taking key and value from
    ''' attributes. Option text is split into items and each item on "="; only items with exactly
    ''' one "=" are kept, so for items x=1, y, z=2=3 only x is stored. A repeated option key makes
    ''' Hashtable.Add throw; the empty Catch keeps the pairs added before it and the entry is still
    ''' added.
    ''' </summary>
    Public Function ReadProjectEntries(ByVal projnode As XmlNode) As ArrayList
        ' define an empty array list
        Dim arrList As New ArrayList
        ' get all the files nodes
        For Each filenode As XmlNode In FindChildNodes(projnode, StringDecoder.Decode(-47611470))
            Dim f As New ResourceMap()
            f._keyName = GetAttributeValue(filenode, StringDecoder.Decode(-47611519))
            f._valueName = GetAttributeValue(filenode, StringDecoder.Decode(-47611494))
            Try
                Dim strOptions As String = GetAttributeValue(filenode, StringDecoder.Decode(-47611419)).Trim
                If strOptions.Length > 0 Then
                    f._table = New Hashtable
                    Dim arr() As String = Split(strOptions, StringDecoder.Decode(-47611405))
                    For Each Item As String In arr
                        Dim op() As String = Split(Item, "=")
                        If UBound(op) = 1 Then
                            f._table.Add(op(0).Trim, op(1).Trim)
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
            arrList.Add(f)

        Next
        Return arrList
    End Function

    ''' <summary>
    ''' Same shape as ReadProjectEntries, but the key comes from an attribute split on "|" and "'":
    ''' at least five parts are required and the fifth becomes the key, e.g. a|b|c|d|e gives e.
    ''' Entries with fewer parts are skipped. Value and options are read from child elements through
    ''' GetNodeText. There is no Try here, so a repeated option key throws to the caller.
    ''' </summary>
    Public Function ReadProjectEntriesFromXml(ByVal pxmldoc As XmlNode) As ArrayList
        ' define an empty array list
        Dim arrList As New ArrayList
        ' get all the files nodes
        For Each filenode As XmlNode In FindChildNodes(pxmldoc, StringDecoder.Decode(-47611445))
            Dim f As New ResourceMap()
            Dim reference As String = GetAttributeText(filenode, StringDecoder.Decode(-47611433))
            If reference.Length > 0 Then
                Dim parts() As String = reference.Split(New Char() {"|"c, "'"c})
                If UBound(parts) > 3 Then
                    f._keyName = parts(4)
                    f._valueName = GetNodeText(filenode, StringDecoder.Decode(-47611494))
                    Dim options As String = GetNodeText(filenode, StringDecoder.Decode(-47611419))
                    If options.Length > 0 Then
                        f._table = New Hashtable
                        Dim arr() As String = Split(options, StringDecoder.Decode(-47611405))
                        For Each Item As String In arr
                            Dim op() As String = Split(Item, "=")
                            If UBound(op) = 1 Then
                                f._table.Add(op(0).Trim, op(1).Trim)
                            End If
                        Next
                    End If
                    arrList.Add(f)
                End If
            End If

        Next
        Return arrList
    End Function

    ''' <summary>
    ''' Returns every descendant, not the start node itself, whose Name equals nodename, in document
    ''' order: a matching child is added before the matches inside it. A Nothing start gives an
    ''' empty list; a failure part-way is logged and the nodes found so far are returned.
    ''' </summary>
    Public Function FindChildNodes(ByVal startnode As XmlNode, ByVal nodename As String) As ArrayList
        Dim arrOfNodes As New ArrayList
        If startnode Is Nothing Then Return arrOfNodes
        Try
            If startnode.HasChildNodes Then
                Dim i As Integer
                For i = 0 To startnode.ChildNodes.Count - 1
                    If startnode.ChildNodes.Item(i).Name = nodename Then
                        arrOfNodes.Add(startnode.ChildNodes.Item(i))
                    End If
                    For Each x As XmlNode In FindChildNodes(startnode.ChildNodes.Item(i), nodename)
                        If Not IsNothing(x) Then arrOfNodes.Add(x)
                    Next
                Next
            End If
            Return arrOfNodes
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return arrOfNodes
        End Try
    End Function

    ''' <summary>
    ''' FindXmlNode tests the document node first, but its name is "#document", so in practice the
    ''' first element with the given name is used.
    ''' </summary>
    Public Function GetXmlAttribute(ByVal node As XmlDocument, ByVal nodename As String, ByVal attributename As String) As String
        If node Is Nothing Then Return String.Empty
        Dim childnode As XmlNode = FindXmlNode(node, nodename)
        If childnode Is Nothing Then Return String.Empty
        Return GetAttributeValue(childnode, attributename)
    End Function

    ''' <summary>
    ''' Nodes without an attribute collection, such as text nodes, have Attributes set to Nothing;
    ''' the resulting exception is caught and answered with an empty string, as is a missing
    ''' attribute.
    ''' </summary>
    Public Function GetAttributeValue(ByVal node As XmlNode, ByVal attributename As String) As String
        Try
            If node Is Nothing Then Return String.Empty
            If Not node.Attributes(attributename) Is Nothing Then Return node.Attributes(attributename).Value
            Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Same as GetAttributeValue but returns the attribute's InnerText instead of Value.
    ''' </summary>
    Public Function GetAttributeText(ByVal node As XmlNode, ByVal attributeName As String) As String
        Try
            If node Is Nothing Then Return String.Empty
            If node.Attributes(attributeName) IsNot Nothing Then Return node.Attributes(attributeName).InnerText
            Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Searches the node itself and all descendants, so a node whose own name matches returns its
    ''' own text; InnerText joins the text of every descendant.
    ''' </summary>
    Public Function GetNodeText(ByVal node As XmlNode, ByVal nodeName As String) As String
        Try
            Dim childNode As XmlNode = FindXmlNode(node, nodeName)
            If childNode Is Nothing Then Return String.Empty
            Return childNode.InnerText
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Returns the file entries a project document lists. For any format other than VS2003, nodes
    ''' are gathered for each name in the list in turn, so results are grouped by element name
    ''' rather than in document order. For VS2003, nodes of one name are read through either of two
    ''' attributes.
    ''' </summary>
    Public Function CollectProjectFiles(ByVal pxmldoc As XmlDocument, ByVal format As VisualStudioVersion) As ArrayList
        Dim arrList As New ArrayList
        If format <> VisualStudioVersion.VS2003 Then
            ' use the new xml format
            Dim projitemnodes As New ArrayList
            Dim nodenamesTobeSearchedFor() As String =
                                    New String() {"Compile",
                                                   "AppDesignerFolder",
                                                   "ApplicationIcon",
                                                   "Item",
                                                   "None",
                                                   "OutputPath",
                                                   "ReferencePath",
                                                   "Service"}

            Dim nodename As String
            For Each nodename In nodenamesTobeSearchedFor
                For Each itemnode As XmlNode In FindChildNodes(pxmldoc, nodename)
                    projitemnodes.Add(itemnode)
                Next
            Next

            For Each projitemnode As XmlNode In projitemnodes
                Dim attnode As XmlAttribute = projitemnode.Attributes(StringDecoder.Decode(-47611204))
                If attnode IsNot Nothing Then
                    ' An element counts as having dependencies when any descendant carries the
                    ' name tested here.
                    Dim hasDependencies As Boolean = FindChildNodes(projitemnode, StringDecoder.Decode(-47611214)).Count > 0
                    ' One part means a plain path, kept as written. Two parts are read as folder
                    ' and pattern: files are listed under the process's current directory joined
                    ' with the first part, and the separator is put back in front of the second
                    ' part to form the search pattern. A missing folder throws to the caller;
                    ' three or more parts only raise a warning.
                    Dim parts() As String = Split(attnode.Value, StringDecoder.Decode(-47611257))
                    If parts.Length = 1 Then
                        Dim f As New ProjectFileEntry
                        f.Path = attnode.Value
                        f.HasDependencies = hasDependencies
                        arrList.Add(f)
                    ElseIf parts.Length = 2 Then
                        For Each filename As String In Directory.GetFiles(Directory.GetCurrentDirectory & "\" & parts(0), StringDecoder.Decode(-47611257) & parts(1))
                            Dim f As New ProjectFileEntry
                            f.Path = filename
                            f.HasDependencies = hasDependencies
                            arrList.Add(f)
                        Next
                    Else
                        Diagnostics2.WarningHandleError()
                    End If
                End If
            Next
        Else
            ' use the oldformat
            For Each filenode As XmlNode In FindChildNodes(pxmldoc, StringDecoder.Decode(-47611233))
                Dim f As New ProjectFileEntry
                ' When the first attribute is present, its value is the path and the entry is
                ' always marked as having dependencies; otherwise the second attribute is used and
                ' dependencies are decided by descendants, as in the other branch.
                Dim attnode As XmlAttribute = filenode.Attributes(StringDecoder.Decode(-47611214))
                If attnode Is Nothing Then
                    attnode = filenode.Attributes(StringDecoder.Decode(-47611248))
                    If attnode IsNot Nothing Then
                        f.Path = attnode.Value
                        f.HasDependencies = FindChildNodes(filenode, StringDecoder.Decode(-47611214)).Count > 0
                        arrList.Add(f)
                    End If
                Else
                    f.Path = attnode.Value
                    f.HasDependencies = True
                    arrList.Add(f)
                End If
            Next
        End If

        Return arrList

    End Function

    ''' <summary>
    ''' Returns the text after the last backslash: "a\b\c.vb" gives "c.vb", a trailing backslash
    ''' gives an empty string, and text with no backslash comes back whole.
    ''' </summary>
    Public Function GetLastPathSegment(ByVal fullPath As String) As String
        Try
            If fullPath = String.Empty Then Return String.Empty
            Dim parts As String() = Split(fullPath, "\")
            Return parts(UBound(parts))
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return fullPath
        End Try
    End Function

    ''' <summary>
    ''' Links neighbours in list order: each item's _right becomes the one before it and its _left
    ''' the one after; the first has no _right, the last no _left. Every item must be a Node or the
    ''' cast throws.
    ''' </summary>
    Public Sub LinkItems(ByVal items As ArrayList)
        Dim count As Integer
        count = items.Count
        For i As Integer = 0 To count - 1
            Dim item As Node = CType(items(i), Node)
            If i > 0 Then
                item._right = CType(items(i - 1), Node)
            End If
            If i < count - 1 Then
                item._left = CType(items(i + 1), Node)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of find's first occurrence outside double quotes, or 0. If no
    ''' quote comes before the first plain match, that match is returned at once. Otherwise the scan
    ''' starts at the first quote; a quote toggles the quoted state unless preceded by a backslash.
    ''' Example: text say "go" go with find go: the first hit at 6 is inside quotes, and the scan
    ''' returns 10. A doubled character outside quotes ends the scan with 0.
    ''' </summary>
    Public Function IndexOfUnquoted(ByVal text As String, ByVal find As String) As Integer
        Try
            Dim position As Integer = InStr(text, find)
            If position = 0 Then Return 0
            ' Checked after InStr because InStr reports an empty find as found at position 1.
            If find = String.Empty Then Return 0
            Dim firstQuote As String = CStr(InStr(text, """"))
            If CDbl(firstQuote) = 0 OrElse CDbl(firstQuote) > position Then Return position
            Dim previous As Char = " "c
            Dim inQuotes As Boolean = False
            Dim firstChar As Char = Left(find, 1)(0)
            For i As Integer = CInt(CDbl(firstQuote) - 1) To text.Length - 1
                Dim c As Char = text(i)
                If Not inQuotes AndAlso firstChar = c AndAlso Mid(text, i + 1, find.Length) = find Then
                    Return i + 1
                End If
                If c = """" Then
                    If previous <> "\"c Then
                        If Not inQuotes Then
                            inQuotes = True
                        Else
                            inQuotes = False
                        End If
                    End If
                ElseIf c = StringDecoder.Decode(-47611138) AndAlso previous = StringDecoder.Decode(-47611138) AndAlso Not inQuotes Then
                    Return 0
                End If
                previous = c
            Next
            Return 0
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' An empty baseFolder defaults to the file's own folder. A file whose first segment equals a
    ''' marker is rebuilt around its last backslash: text is inserted there and a 3- or 4-character
    ''' ending is swapped, compared upper-case. Otherwise the result is the file's segments beyond
    ''' the base folder's segment count, each followed by a backslash: base C:\p and file
    ''' C:\p\sub\a.vb give sub\a.vb\. Segments are counted, not compared, so a file outside the base
    ''' folder is cut all the same.
    ''' </summary>
    Public Function NormalizeProjectPath(ByVal fileName As String, ByVal baseFolder As String) As String
        Try
            If fileName = String.Empty Then Return String.Empty
            If baseFolder = String.Empty Then
                Try
                    baseFolder = System.IO.Path.GetDirectoryName(fileName)
                Catch exFolder As Exception
                    Diagnostics2.HandleError(exFolder)
                End Try
            End If
            Dim baseParts As String() = Split(baseFolder, "\")
            Dim fileParts As String() = Split(fileName, "\")
            If fileParts(0) = StringDecoder.Decode(-47611146) Then
                ' FindNthOccurrence returns the position of the last backslash, so the inserted
                ' text goes just before the file name.
                Dim pos As Integer = FindNthOccurrence(fileName, "\")
                Dim result As Object = Left(fileName, pos) & StringDecoder.Decode(-47611191) & Mid(fileName, pos + 1)
                If Right(CStr(result), 3).ToUpper = StringDecoder.Decode(-47611197) Then
                    result = Left(CStr(result), CInt(CallByName(result, StringDecoder.Decode(-47611179), CallType.Get) - 3)) & StringDecoder.Decode(-47611096)
                End If
                If Right(CStr(result), 4).ToUpper = StringDecoder.Decode(-47611102) Then
                    result = Left(CStr(result), CInt(CallByName(result, StringDecoder.Decode(-47611179), CallType.Get) - 4)) & StringDecoder.Decode(-47611096)
                End If
                Return CStr(result)
            End If
            Dim relative As String = String.Empty
            For i As Integer = UBound(baseParts) + 1 To UBound(fileParts)
                relative = relative & fileParts(i) & "\"
            Next
            ' Names that fit this pattern bypass the relative result and return the whole name
            ' after a replacement and the same ending swap.
            If fileName Like StringDecoder.Decode(-47611081) Then
                Dim replaced As String = Replace(fileName, StringDecoder.Decode(-47611136), StringDecoder.Decode(-47611118))
                If replaced.ToUpper Like StringDecoder.Decode(-47611012) Then
                    replaced = Left(replaced, Len(replaced) - 2) & StringDecoder.Decode(-47611023)
                End If
                If replaced.ToUpper Like StringDecoder.Decode(-47611064) Then
                    replaced = Left(replaced, Len(replaced) - 3) & StringDecoder.Decode(-47611023)
                End If
                Return replaced
            End If
            ' The ending tested on the relative path includes the backslash appended in the loop
            ' above, so these suffix checks count that trailing character.
            If relative.ToUpper Like StringDecoder.Decode(-47611044) Then
                relative = Left(relative, relative.Length - 3) & StringDecoder.Decode(-47611023)
            End If
            If relative.ToUpper Like StringDecoder.Decode(-47611056) Then
                relative = Left(relative, relative.Length - 4) & StringDecoder.Decode(-47611023)
            End If
            Return relative
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Builds a file name from the id in the work folder; GetWorkDirectory already ends in a
    ''' backslash.
    ''' </summary>
    Public Function BuildLogPath(ByVal id As Integer) As String
        Return GetWorkDirectory() & CStr(id) & StringDecoder.Decode(-47610969)
    End Function

    Public Function BuildPathWithSuffix(ByVal id As Integer, ByVal suffix As String) As String
        Return GetWorkDirectory() & CStr(id) & StringDecoder.Decode(-47610952) & suffix & StringDecoder.Decode(-47610960)
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the last occurrence of a single-character find, or 0 if
    ''' none. Example: "a\b\c" finds 2, then 2 again in "b\c", adding up to 4, then stops. When the
    ''' hit is the last character of the remaining text, as in "a\b\", the loop returns early with
    ''' the same sum.
    ''' </summary>
    Public Function FindNthOccurrence(ByVal text As String, ByVal find As String) As Integer
        Dim position As Integer
        Dim found As Integer
        Dim remaining As String = text
        Do
            found = InStr(remaining, find)
            If found = 0 Then
                Return position
            End If
            If found = remaining.Length Then
                Return position + found
            End If
            remaining = Mid(remaining, found + 1)
            position += found
        Loop
    End Function

    ''' <summary>
    ''' Shifts each character code below 128 up by 100 and each above 128 down by 100. Applying it
    ''' twice restores a character whose code is 28 to 127, e.g. 65 becomes 165 and back to 65, but
    ''' not a control character such as tab (9 becomes 109, then 209). A character whose code is
    ''' exactly 128 reuses the code computed for the character before it.
    ''' </summary>
    Public Function ShiftCharacterCodes(ByVal text As String) As String
        Dim i As Integer = 0
        Dim code As String = Nothing
        For i = 1 To text.Length
            If Convert.ToInt32(text(i - 1)) < 128 Then
                code = Convert.ToString(Convert.ToInt32(text(i - 1)) + 100)
            ElseIf Convert.ToInt32(text(i - 1)) > 128 Then
                code = Convert.ToString(Convert.ToInt32(text(i - 1)) - 100)
            End If
            text = text.Remove(i - 1, 1).Insert(i - 1, ChrW(CInt(code)).ToString)
        Next
        Return text
    End Function

    ''' <summary>
    ''' Uses the template held in Globals._stringEh; see BuildItemPath.
    ''' </summary>
    Public Function BuildDefaultItemPath(ByVal source As String) As String
        Return BuildItemPath(source, Globals._stringEh)
    End Function

    ''' <summary>
    ''' The template is upper-cased and trimmed before substitution, so only the substituted parts
    ''' keep their case. The root is the first part of the source plus a fixed suffix, and the rest
    ''' is the source after the root's length, which assumes the source starts with that root. Two
    ''' placeholders are replaced by root and rest, and a trailing backslash is ensured.
    ''' </summary>
    Public Function BuildItemPath(ByVal source As String, ByVal template As String) As String
        Dim parts() As String
        Dim result As String
        Dim pattern As String = template.ToUpper.Trim
        parts = Split(source, StringDecoder.Decode(-47611003))
        Dim root As String = parts(0) & StringDecoder.Decode(-47610979)
        Dim rest As String = Mid(source, Len(root) + 1)
        result = Replace(pattern, StringDecoder.Decode(-47610988), root)
        result = Replace(result, StringDecoder.Decode(-47610909), rest)
        If Right(result, 1) <> "\" Then
            result &= "\"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Uses the template held in Globals._stringEk; see BuildOtherPathWith.
    ''' </summary>
    Public Function BuildOtherPath(ByVal source As String) As String
        Return BuildOtherPathWith(source, Globals._stringEk)
    End Function

    ''' <summary>
    ''' The same steps as BuildItemPath with a different pair of placeholders, so a template can
    ''' carry either pair.
    ''' </summary>
    Public Function BuildOtherPathWith(ByVal source As String, ByVal template As String) As String
        Dim parts() As String
        Dim result As String
        Dim pattern As String = template.ToUpper.Trim
        parts = Split(source, StringDecoder.Decode(-47611003))
        Dim root As String = parts(0) & StringDecoder.Decode(-47610979)
        Dim rest As String = Mid(source, Len(root) + 1)
        result = Replace(pattern, StringDecoder.Decode(-47610935), root)
        result = Replace(result, StringDecoder.Decode(-47610927), rest)
        If Right(result, 1) <> "\" Then
            result &= "\"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Looks for a file matching the pattern in the folder, then in each parent, cutting at the
    ''' last backslash each time. Example: C:\a\b tries C:\a\b, C:\a, then C:, and stops when no
    ''' backslash is left. A folder that does not exist makes GetFiles throw, which is logged and
    ''' gives an empty string.
    ''' </summary>
    Public Function FindFirstFileUpward(ByVal folder As String) As String
        Try
            If folder = String.Empty Then Return String.Empty
            Dim current As String = folder
            Dim index As Integer
            Do
                For Each found As String In Directory.GetFiles(current, StringDecoder.Decode(-47610824))
                    Return found
                Next
                index = current.LastIndexOf("\")
                If index = -1 Then Return String.Empty
                current = current.Substring(0, index)
            Loop
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Applies only the checked entries that are excluded; ReplaceAllInText and CountMatchesInFile
    ''' apply the included ones.
    ''' </summary>
    Public Function ReplaceAllInList(ByRef list As ArrayList) As Integer
        Return ReplaceInList(list, True)
    End Function

    Public Function ReplaceAllInText(ByRef text As String) As Integer
        Return ReplaceInText(text, False)
    End Function

    ''' <summary>
    ''' Reads the file through SplitToList, applies the included entries and writes the lines back,
    ''' even when nothing matched. The file comes back with one token per line whatever its original
    ''' layout.
    ''' </summary>
    Public Function CountMatchesInFile(ByVal fileName As String) As Integer
        Try
            Dim lines As ArrayList = ReadLinesOrDefault(fileName, False, String.Empty)
            Dim count As Integer = ReplaceInList(lines, False)
            WriteLines(lines, fileName)
            Return count
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The loop variable is passed ByRef, so each line is rewritten in place and then copied into a
    ''' new list; the original list cannot be changed while For Each walks it. The caller's
    ''' reference is then pointed at the new list.
    ''' </summary>
    Public Function ReplaceEntryInList(ByRef list As ArrayList, ByVal entry As ListEntry) As Integer
        Dim newList As ArrayList
        Dim total As Integer = 0
        newList = New ArrayList
        For Each line As String In list
            total += ReplaceEntry(line, entry)
            newList.Add(line)
        Next
        list = newList
        Return total
    End Function

    ''' <summary>
    ''' Same rebuild as ReplaceEntryInList, but each line passes through every qualifying entry in
    ''' turn.
    ''' </summary>
    Private Function ReplaceInList(ByRef list As ArrayList, ByVal excludedOnly As Boolean) As Integer
        Dim newList As ArrayList
        Dim total As Integer = 0
        newList = New ArrayList
        For Each line As String In list
            total += ReplaceInText(line, excludedOnly)
            newList.Add(line)
        Next
        list = newList
        Return total
    End Function

    ''' <summary>
    ''' Only checked entries take part, and excludedOnly selects either the excluded or the included
    ''' ones. Entries run in the order Globals.GetListEntries gives them, each seeing the text as
    ''' the earlier ones left it; the return value totals all replacements.
    ''' </summary>
    Private Function ReplaceInText(ByRef text As String, ByVal excludedOnly As Boolean) As Integer
        Dim count As Integer = 0
        For Each entry As ListEntry In Globals.GetListEntries()
            If entry.Checked Then
                If (entry.IsExcluded() AndAlso excludedOnly) OrElse (entry.IsIncluded() AndAlso Not excludedOnly) Then
                    count += ReplaceEntry(text, entry)
                End If
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Rebuilds the text from the gaps between matches plus the entry's [Date] value for each
    ''' match, relying on FindMatches returning 1-based, ascending, non-overlapping spans. Example:
    ''' text abcabc with spans (1,3) and (4,3) and [Date] X gives XX. With no match the text is left
    ''' untouched and 0 is returned.
    ''' </summary>
    Private Function ReplaceEntry(ByRef text As String, ByVal entry As ListEntry) As Integer
        Dim position As Integer
        Dim matches As ArrayList
        Dim builder As New StringBuilder(text.Length)
        position = 1
        matches = FindMatches(text, entry)
        If matches.Count = 0 Then Return 0
        For Each match As Integer() In matches
            Dim start As Integer = match(0)
            Dim length As Integer = match(1)
            If start > position Then
                builder.Append(Mid(text, position, start - position))
            End If
            builder.Append(entry.[Date])
            position = start + length
        Next
        If position <= text.Length Then
            builder.Append(Mid(text, position))
        End If
        text = builder.ToString
        Return matches.Count
    End Function

    ''' <summary>
    ''' Gives a list of {start, length} arrays with 1-based starts. Entries of the first kind search
    ''' literally, case-sensitive when IsReadOnly and otherwise on upper-cased copies. Entries of
    ''' the second kind treat Note as a regular expression; an invalid pattern throws, is logged and
    ''' gives an empty list, as does any other kind.
    ''' </summary>
    Private Function FindMatches(ByVal text As String, ByVal entry As ListEntry) As ArrayList
        Try
            Dim result As New ArrayList
            If entry.IsNoneKind() Then
                Dim length As Integer = entry.Note.Length
                Dim searchIn As String
                Dim searchFor As String
                If entry.IsReadOnly Then
                    searchIn = text
                    searchFor = entry.Note
                Else
                    searchIn = text.ToUpper
                    searchFor = entry.Note.ToUpper
                End If
                ' IndexOf is 0-based, so adding 1 gives the 1-based start, and a miss becomes 0,
                ' which ends the loop.
                Dim pos As Integer = searchIn.IndexOf(searchFor) + 1
                ' The length test stops an empty Note from matching at position 1 for ever.
                Do While pos > 0 AndAlso searchFor.Length > 0
                    If IsValidMatch(text, entry, pos, length) Then
                        Dim match(2) As Integer
                        match(0) = pos
                        match(1) = length
                        result.Add(match)
                    End If
                    ' pos + length - 1 is the 0-based index just after this match, so matches
                    ' never overlap. Example: text aaaa and Note aa: hits at 0 and 2 give starts 1
                    ' and 3, then the search from 4 fails. The search moves on even when
                    ' IsValidMatch rejects a hit.
                    pos = searchIn.IndexOf(searchFor, pos + length - 1) + 1
                Loop
            ElseIf entry.IsBlankKind() Then
                Dim expression As New Regex(entry.Note)
                For Each m As Match In expression.Matches(text)
                    ' Each Match's Captures holds the match's own capture, so every whole match is
                    ' checked once, converted from 0-based Index to a 1-based start.
                    For Each c As Capture In m.Captures
                        If IsValidMatch(text, entry, c.Index + 1, c.Length) Then
                            Dim match(2) As Integer
                            match(0) = c.Index + 1
                            match(1) = c.Length
                            result.Add(match)
                        End If
                    Next
                Next
            End If
            Return result
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Applies up to three filters. IsSystem entries need a non-special character, or a text edge,
    ''' on both sides. Unless IsHidden, matches at or after the first unquoted comment marker are
    ''' dropped; excluded entries test two markers on upper-cased text, others one marker on the
    ''' original text. Unless IsArchived, matches inside quotes are dropped.
    ''' </summary>
    Private Function IsValidMatch(ByVal text As String, ByVal entry As ListEntry, ByVal start As Integer, ByVal length As Integer) As Boolean
        If entry.IsSystem Then
            If start > 1 Then
                Dim before As String = Mid(text, start - 1, 1)
                If IsSpecialCharacter(before) Then Return False
            End If
            If start + length <= text.Length Then
                Dim after As String = Mid(text, start + length, 1)
                If IsSpecialCharacter(after) Then Return False
            End If
        End If
        If Not entry.IsHidden Then
            Dim commentPos As Integer
            If entry.IsExcluded() Then
                commentPos = IndexOfUnquoted(text.ToUpper, StringDecoder.Decode(-47610868))
                If commentPos = 0 Then
                    commentPos = IndexOfUnquoted(text.ToUpper, StringDecoder.Decode(-47610879))
                End If
            Else
                commentPos = IndexOfUnquoted(text, StringDecoder.Decode(-47610855))
            End If
            If commentPos > 0 AndAlso start >= commentPos Then Return False
        End If
        If Not entry.IsArchived AndAlso IsInsideQuotes(text, start) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Scans from the start up to and including the character at the 1-based position, toggling on
    ''' each quote not preceded by a backslash. Example: x = "ab" with position 6 passes the quote
    ''' at 5 and returns True. A doubled marker character outside quotes returns False early, and a
    ''' position past the end is logged and returns False.
    ''' </summary>
    Private Function IsInsideQuotes(ByVal text As String, ByVal position As Integer) As Boolean
        Try
            Dim previous As Char = " "c
            Dim inQuotes As Boolean = False
            For i As Integer = 0 To position - 1
                Dim c As Char = text(i)
                If c = """" Then
                    If previous <> "\"c Then
                        If Not inQuotes Then
                            inQuotes = True
                        Else
                            inQuotes = False
                        End If
                    End If
                ElseIf c = StringDecoder.Decode(-47611138) AndAlso previous = StringDecoder.Decode(-47611138) AndAlso Not inQuotes Then
                    Return False
                End If
                previous = c
            Next
            Return inQuotes
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The character is upper-cased and then tested against two inclusive string ranges using
    ''' ordinary string comparison, so a multi-character argument is compared as a whole string.
    ''' </summary>
    Public Function IsSpecialCharacter(ByVal character As String) As Boolean
        Dim upper As String = character.ToUpper
        If (upper >= StringDecoder.Decode(-47610864) AndAlso upper <= StringDecoder.Decode(-47610776)) OrElse
           (upper >= StringDecoder.Decode(-47610784) AndAlso upper <= StringDecoder.Decode(-47610760)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Lists version subkeys under two registry roots. A version found under the first is recorded
    ''' in seen so the second root does not list it again. Flags are set from the name patterns, and
    ''' the 4.x case also reads a value under a subkey to set HasNetFx45Release. Afterwards a
    ''' leading separator is stripped, three renamings are applied, and a suffix is added when that
    ''' release flag is set.
    ''' </summary>
    Public Sub ReadRegistryVersions()
        Try
            InstalledFrameworkNames = String.Empty
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode(-47610768))
            Dim seen As New Hashtable
            If key IsNot Nothing Then
                For Each name As String In key.GetSubKeyNames
                    If name Like StringDecoder.Decode(-47610718) Then
                        ' Mid(name, 2) drops the first character of the subkey name, leaving the
                        ' version text that is listed and used as the seen key.
                        Dim ver As String = Mid(name, 2)
                        InstalledFrameworkNames = InstalledFrameworkNames & StringDecoder.Decode(-47610699) & ver
                        If Not seen.ContainsKey(ver) Then
                            seen.Add(ver, String.Empty)
                        End If
                        If name Like StringDecoder.Decode(-47610740) Then
                            HasNetFx2Key = True
                        ElseIf name Like StringDecoder.Decode(-47610746) Then
                            HasNetFx3Key = True
                        ElseIf name Like StringDecoder.Decode(-47610728) Then
                            HasNetFx35Key = True
                        ElseIf name Like StringDecoder.Decode(-47610734) Then
                            HasNetFx4Key = True
                            Dim versionKey As RegistryKey = key.OpenSubKey(name)
                            If versionKey IsNot Nothing Then
                                Dim fullKey As RegistryKey = versionKey.OpenSubKey(StringDecoder.Decode(-47610652))
                                If Not fullKey Is Nothing AndAlso fullKey.GetValue(StringDecoder.Decode(-47610629)) Like StringDecoder.Decode(-47610679) Then
                                    HasNetFx45Release = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            key = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode(-47610686))
            If key IsNot Nothing Then
                For Each name As String In key.GetSubKeyNames
                    If name Like StringDecoder.Decode(-47610718) Then
                        Dim ver As String = Mid(name, 2)
                        ' Names missing from seen are appended but not added to seen, so the check
                        ' only guards against repeats from the first root.
                        If Not seen.ContainsKey(ver) Then
                            InstalledFrameworkNames = InstalledFrameworkNames & StringDecoder.Decode(-47610699) & ver
                            If name Like StringDecoder.Decode(-47610740) Then
                                HasNetFx2Key = True
                            ElseIf name Like StringDecoder.Decode(-47610746) Then
                                HasNetFx3Key = True
                            ElseIf name Like StringDecoder.Decode(-47610728) Then
                                HasNetFx35Key = True
                            ElseIf name Like StringDecoder.Decode(-47610734) Then
                                HasNetFx4Key = True
                                Dim versionKey As RegistryKey = key.OpenSubKey(name)
                                If versionKey IsNot Nothing Then
                                    Dim fullKey As RegistryKey = versionKey.OpenSubKey(StringDecoder.Decode(-47610652))
                                    If Not fullKey Is Nothing AndAlso fullKey.GetValue(StringDecoder.Decode(-47610629)) Like StringDecoder.Decode(-47610679) Then
                                        HasNetFx45Release = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            If InstalledFrameworkNames Like StringDecoder.Decode(-47610611) Then
                InstalledFrameworkNames = Mid(InstalledFrameworkNames, 3)
            End If
            InstalledFrameworkNames = Replace(InstalledFrameworkNames, StringDecoder.Decode(-47610617), StringDecoder.Decode(-47610604))
            InstalledFrameworkNames = Replace(InstalledFrameworkNames, StringDecoder.Decode(-47610514), StringDecoder.Decode(-47610498))
            InstalledFrameworkNames = Replace(InstalledFrameworkNames, StringDecoder.Decode(-47610512), StringDecoder.Decode(-47610553))
            If HasNetFx45Release Then
                InstalledFrameworkNames &= StringDecoder.Decode(-47610535)
            End If
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception, such as a missing key whose OpenSubKey gives Nothing, is logged and answered
    ''' with True, so an unreadable registry is treated the same as a match.
    ''' </summary>
    Public Function IsVsRegistered() As Boolean
        Try
            If InStr(Registry.LocalMachine.OpenSubKey(StringDecoder.Decode(-47610451)).GetValue(StringDecoder.Decode(-47610472)).ToString, StringDecoder.Decode(-47610389)) > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Creaates a process that we could use to convert a file
    ''' </summary>
    Public Function StartSetupProcess(ByVal file As String,
                                      ByVal version As VisualStudioVersion,
                                      ByVal logId As Integer,
                                      ByRef logfile As String,
                                      ByVal loggerxml As String) As System.Diagnostics.Process
        ' Returns a configured but unstarted Process, or Nothing when the version has no install
        ' path or setup fails; the caller starts it and owns it. logfile is filled before the
        ' process is built, and any old log is deleted first.
        Try
            Dim vbupgradefile As String = GetInstallPath(version)
            If vbupgradefile = String.Empty Then Return Nothing

            logfile = GetCommonDataPath(logId)
            If System.IO.File.Exists(logfile) Then
                System.IO.File.Delete(logfile)
            Else
                EnsureDirectoryOfPath(logfile)
            End If

            ' Example: file C:\p\a.vbp, loggerxml x and log L give "C:\p\a.vbp" x -log "L". The
            ' file and log paths are quoted so spaces survive; loggerxml is inserted as it stands.
            Dim args As String = """" & file & """" & " " & loggerxml & " " & "-log " & """" & logfile & """"

            Dim startinfo As New System.Diagnostics.ProcessStartInfo(vbupgradefile, args)
            startinfo.CreateNoWindow = True
            Dim p As New System.Diagnostics.Process
            p.StartInfo = startinfo
            Return p
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Undetermined or any other unlisted value leaves the result empty, which StartSetupProcess
    ''' treats as no tool to run.
    ''' </summary>
    Public Function GetInstallPath(ByVal version As VisualStudioVersion) As String
        Try
            Dim vbupgradefile As String = String.Empty
            Select Case version
                Case VisualStudioVersion.VS2003
                    vbupgradefile = Vs2003InstallPath
                Case VisualStudioVersion.VS2005
                    vbupgradefile = Vs2005InstallPath
                Case VisualStudioVersion.VS2008
                    vbupgradefile = Vs2008InstallPath
                Case VisualStudioVersion.VS2010
                    vbupgradefile = Vs2010InstallPath
                Case VisualStudioVersion.VS2012
                    vbupgradefile = Vs2012InstallPath
                Case VisualStudioVersion.VS2013
                    vbupgradefile = Vs2013InstallPath
            End Select
            Return vbupgradefile
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetWorkDirectory, this builds a full file path under the common application data
    ''' folder; EnsureDirectoryOfPath then strips the file name to create its folder.
    ''' </summary>
    Public Function GetCommonDataPath(ByVal id As Integer) As String
        Dim temp As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & StringDecoder.Decode(-47610429) & CStr(id) & StringDecoder.Decode(-47610336)
        Return temp
    End Function

    ''' <summary>
    ''' Lists the folder's own matches first, then recurses into each subfolder in turn. Nothing is
    ''' caught, so one unreadable or missing folder aborts the whole search with an exception.
    ''' </summary>
    Public Function FindFilesRecursive(ByVal folder As String, ByVal pattern As String) As ArrayList
        Dim result As New ArrayList
        For Each foundFile As String In Directory.GetFiles(folder, pattern)
            result.Add(foundFile)
        Next
        For Each subFolder As String In Directory.GetDirectories(folder)
            For Each subFile As String In FindFilesRecursive(subFolder, pattern)
                result.Add(subFile)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' An unset environment variable gives Nothing, which &amp; treats as empty, so the result is
    ''' then just the fixed suffix.
    ''' </summary>
    Public Function GetAppDataRoot() As String
        Dim root As String = System.Environment.GetEnvironmentVariable(StringDecoder.Decode(-47610315))
        Return root & StringDecoder.Decode(-47610360)
    End Function

    ''' <summary>
    ''' Classifies each file found under GetAppDataRoot by the fixed path segments at index 3 (kind)
    ''' and 4 (version). Example: C:\x\y\K\V\f gives kind K and version V, so the indices count from
    ''' the drive and assume a fixed depth. Version patterns are tried in order and the kind picks
    ''' one field or the other; later files overwrite earlier ones, and fields nothing matches keep
    ''' their old values.
    ''' </summary>
    Public Sub ScanInstalledVersions()
        Dim parts As String()
        Dim folder As String
        Dim kind As String
        Dim ver As String
        For Each foundFile As String In FindFilesRecursive(GetAppDataRoot(), StringDecoder.Decode(-47610345))
            parts = Split(foundFile, "\")
            If parts.Length >= 5 Then
                kind = parts(3)
                ver = parts(4)
                ' The folder is the full path with the matched file name removed, so it keeps its
                ' trailing backslash.
                folder = Replace(foundFile, StringDecoder.Decode(-47610345), String.Empty)
                If ver Like StringDecoder.Decode(-47610267) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2003IdePath = folder
                    Else
                        Vs2003ToolsPath = folder
                    End If
                ElseIf ver Like StringDecoder.Decode(-47610290) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2003CompilerPath = folder
                    Else
                        Vs2003CompilerAltPath = folder
                    End If
                ElseIf ver Like StringDecoder.Decode(-47610301) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2005IdePath = folder
                    Else
                        Vs2005CompilerPath = folder
                    End If
                ElseIf ver Like StringDecoder.Decode(-47610284) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2008IdePath = folder
                        Vs2008CompilerPath = folder
                    Else
                        Vs2010CompilerPath = folder
                        Vs2010ToolsPath = folder
                    End If
                ElseIf ver Like StringDecoder.Decode(-47610200) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2008CompilerPath = folder
                    Else
                        Vs2010ToolsPath = folder
                    End If
                ElseIf ver Like StringDecoder.Decode(-47610180) Then
                    If kind = StringDecoder.Decode(-47610242) Then
                        Vs2010IdePath = folder
                    Else
                        Vs2012ToolsPath = folder
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resolves each install path from its program id in turn and builds InstalledVersionsText from
    ''' the ones found; the first fragment is assigned and the rest appended. The closing Like check
    ''' strips the first character when the text fits the pattern. Both text fields are cleared
    ''' first, so running this after ReadRegistryVersions discards its list.
    ''' </summary>
    Public Sub LoadVersionPaths()
        Try
            InstalledVersionsText = String.Empty
            InstalledFrameworkNames = String.Empty
            Vs2003InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610189))
            If Vs2003InstallPath <> String.Empty Then
                InstalledVersionsText = StringDecoder.Decode(-47603819)
            End If
            Vs2005InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610222))
            If Vs2005InstallPath <> String.Empty Then
                InstalledVersionsText &= StringDecoder.Decode(-47610163)
            End If
            Vs2008InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610176))
            If Vs2008InstallPath <> String.Empty Then
                InstalledVersionsText &= StringDecoder.Decode(-47610077)
            End If
            Vs2010InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610058))
            If Vs2010InstallPath <> String.Empty Then
                InstalledVersionsText &= StringDecoder.Decode(-47610096)
            End If
            Vs2012InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610009))
            If Vs2012InstallPath <> String.Empty Then
                InstalledVersionsText &= StringDecoder.Decode(-47610047)
            End If
            Vs2013InstallPath = ReadClassesRootPath(StringDecoder.Decode(-47610028))
            If Vs2013InstallPath <> String.Empty Then
                InstalledVersionsText &= StringDecoder.Decode(-47609930)
            End If
            If InstalledVersionsText Like StringDecoder.Decode(-47609979) Then
                InstalledVersionsText = Mid(InstalledVersionsText, 2)
            End If
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' File.Delete does not throw for a file that does not exist, so a missing file also returns
    ''' True; the argument is converted with CStr, so it must be convertible to a string.
    ''' </summary>
    Public Function TryDeleteFile(ByVal fileName As Object) As Boolean
        Try
            File.Delete(CStr(fileName))
            Return True
        Catch ex As Exception
            Diagnostics2.HandleError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the program id's default value as a class id, then the default value of a key built
    ''' from a prefix, that id and a suffix; when that value is empty a second prefix is tried. Any
    ''' missing key gives Nothing and a NullReferenceException, which is answered with an empty
    ''' string without logging.
    ''' </summary>
    Private Function ReadClassesRootPath(ByVal progId As String) As String
        Try
            Dim clsid As String
            Dim installPath As String
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(progId)
            clsid = CStr(key.GetValue(String.Empty))
            key = Registry.ClassesRoot.OpenSubKey(StringDecoder.Decode(-47609956) & clsid & StringDecoder.Decode(-47609965))
            installPath = CStr(key.GetValue(String.Empty))
            If installPath = String.Empty Then
                key = Registry.ClassesRoot.OpenSubKey(StringDecoder.Decode(-47609858) & clsid & StringDecoder.Decode(-47609965))
                installPath = CStr(key.GetValue(String.Empty))
            End If
            Return installPath
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Lower numbers are more severe; values come from the database through LookupSeverity and are
    ''' not range-checked.
    ''' </summary>
    Public Enum SeverityLevel As Integer
        Critical = 1
        High = 2
        Medium = 3
        Low = 4
    End Enum

    ''' <summary>
    ''' One entry per project item, filled by CollectProjectFiles.
    ''' </summary>
    Public Structure ProjectFileEntry
        Public Path As String
        Public HasDependencies As Boolean
    End Structure

    ''' <summary>
    ''' Lower numbers are more urgent; values come from the database through LookupPriority and are
    ''' not range-checked.
    ''' </summary>
    Public Enum PriorityLevel As Integer
        Critical = 1
        High = 2
        Medium = 3
        Low = 4
    End Enum

    ''' <summary>
    ''' The numbers form part of the database key built by LookupPriority, so changing a value
    ''' changes which row it reads; the numbering has gaps.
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
    ''' The order is significant: DetectProjectVersion compares values with &lt;=, so older versions
    ''' must keep smaller numbers and Undetermined must stay the largest. Cached and stored results
    ''' also hold these integers.
    ''' </summary>
    Public Enum VisualStudioVersion As Integer
        VS2003 = 0
        VS2005 = 1
        VS2008 = 2
        VS2010 = 3
        VS2012 = 4
        VS2013 = 5
        Undetermined = 6
    End Enum

End Module
