''' <summary>
''' Program-wide constants, Visual Studio and .NET detection, trial flags and file helpers shared
''' by the program, the converter engine and the side programs.
''' </summary>
Public Module ModCommon

    Public Const AppName As String = "vbtocs"
    Public Const Program As String = "vbtocs"
    Public Const TargetLanguageName As String = "C#"

    ''' <summary>
    ''' Lines of VB code a trial version converts; longer projects and files are refused.
    ''' </summary>
    Public TrialLines As Integer = 2000
    Public IsTrialVersion As Boolean = False

    Public DotNet11 As Boolean
    Public DotNet20 As Boolean
    Public DotNet35 As Boolean
    Public DotNet40 As Boolean
    Public DotNet45 As Boolean
    Public DotNet451 As Boolean
    Public DotNet453 As Boolean

    Public VS2003Path As String = ""
    Public VS2005Path As String = ""
    Public VS2008Path As String = ""
    Public VS2010Path As String = ""
    Public VS2012Path As String = ""
    Public VS2013Path As String = ""
    Public VS2015Path As String = ""
    Public VS2017Path As String = ""

    Public DotNet11CompilerPath As String = ""
    Public DotNet20CompilerPath As String = ""
    Public DotNet35CompilerPath As String = ""
    Public DotNet40CompilerPath As String = ""

    Private m_CommonApplicationDataPath As String = ""

    ''' <summary>
    ''' Order matters: versions compare with &lt; and &gt;, and Undetermined is the highest value.
    ''' </summary>
    Public Enum VisualStudioVersionEnum As Integer
        VS2003 = 0
        VS2005 = 1
        VS2008 = 2
        VS2010 = 3
        VS2012 = 4
        VS2013 = 5
        VS2015 = 6
        VS2017 = 7
        Undetermined = 8
    End Enum

    ''' <summary>
    ''' Events a project raises while it is checked and converted. The worker sends the value in
    ''' the low 8 bits of a window message, so every value stays within 0 to 255.
    ''' </summary>
    Public Enum ConversionEventType As Integer
        CheckBegin = 1
        CheckEnd = 2
        RefreshControl = 3
        GetCurrentAssyId = 4
        ConversionNote = 5
        ErrorFixingCompilerError = 6
        StatusMessage = 7
        FileCheckStarted = 8
        ProblemFound = 9
        ProjectCheckFinished = 10
        ConversionStarting = 11
        FileConverted = 12
        ConversionProgress = 13
        CompilerErrorFound = 14
        TrialLimitExceeded = 15
        ConversionComplete = 16
    End Enum

    Public ReadOnly Property ProgramVersion() As String
        Get
            Return Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        End Get
    End Property

#Region "Trial"

    ''' <summary>
    ''' An unregistered copy is the trial version.
    ''' </summary>
    Public Sub DetermineIfTrialVersion()
        Try
            If ApplicationSettings.Registered Then
                IsTrialVersion = False
            Else
                IsTrialVersion = True
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

#Region "Installed .NET frameworks and Visual Studio versions"

    Public Sub DetectDotNetFrameworkVersionsInstalled()
        Try
            DotNet11 = RegistryValueIsOne("SOFTWARE\Microsoft\NET Framework Setup\NDP\v1.1.4322", "Install")
            DotNet20 = RegistryValueIsOne("SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727", "Install")
            DotNet35 = RegistryValueIsOne("SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Install")
            DotNet40 = RegistryValueIsOne("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full", "Install")

            ' 4.5 and later replace 4.0 in place; the Release number tells which one is there.
            Dim release As Integer = RegistryInteger("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full", "Release")
            DotNet45 = release >= 378389
            DotNet451 = release >= 378675
            DotNet453 = release >= 393295

            ' The runtime this program runs on is installed, whatever the registry says.
            Dim runtimeVersion As Version = Environment.Version
            If runtimeVersion.Major >= 4 Then
                DotNet40 = True
                If Type.GetType("System.Reflection.TypeInfo") IsNot Nothing Then
                    DotNet45 = True
                End If
                If Type.GetType("System.Runtime.GCLargeObjectHeapCompactionMode") IsNot Nothing Then
                    DotNet451 = True
                End If
                If Type.GetType("System.FormattableString") IsNot Nothing Then
                    DotNet453 = True
                End If
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when a .NET framework on which the converter can compile is installed.
    ''' </summary>
    Public Function CheckDotNetFrameworkVersion() As Boolean
        Try
            If Not (DotNet11 OrElse DotNet20 OrElse DotNet35 OrElse DotNet40) Then
                DetectDotNetFrameworkVersionsInstalled()
            End If
            Return DotNet11 OrElse DotNet20 OrElse DotNet35 OrElse DotNet40
        Catch ex As Exception
            HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds devenv.exe of each Visual Studio version; a version not installed keeps an empty path.
    ''' </summary>
    Public Sub DetectVisualStudioVersionsInstalled()
        Try
            VS2003Path = DevEnvPathForVersion("7.1")
            VS2005Path = DevEnvPathForVersion("8.0")
            VS2008Path = DevEnvPathForVersion("9.0")
            VS2010Path = DevEnvPathForVersion("10.0")
            VS2012Path = DevEnvPathForVersion("11.0")
            VS2013Path = DevEnvPathForVersion("12.0")
            VS2015Path = DevEnvPathForVersion("14.0")

            ' VS2017 registers its installation folder only under SxS\VS7.
            VS2017Path = ""
            Dim folder As String = RegistryString("SOFTWARE\Microsoft\VisualStudio\SxS\VS7", "15.0")
            If folder = "" Then folder = RegistryString("SOFTWARE\WOW6432Node\Microsoft\VisualStudio\SxS\VS7", "15.0")
            If folder <> "" Then
                Dim devenv As String = IO.Path.Combine(folder, "Common7\IDE\devenv.exe")
                If IO.File.Exists(devenv) Then VS2017Path = devenv
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the folders of the .NET framework compilers (vbc.exe, csc.exe).
    ''' </summary>
    Public Sub DetectCompilerPaths()
        Try
            Dim frameworkRoot As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "Microsoft.NET\Framework")
            DotNet11CompilerPath = CompilerFolder(frameworkRoot, "v1.1.4322")
            DotNet20CompilerPath = CompilerFolder(frameworkRoot, "v2.0.50727")
            DotNet35CompilerPath = CompilerFolder(frameworkRoot, "v3.5")
            DotNet40CompilerPath = CompilerFolder(frameworkRoot, "v4.0.30319")
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function CompilerFolder(ByVal frameworkRoot As String, ByVal version As String) As String
        Dim folder As String = IO.Path.Combine(frameworkRoot, version)
        If IO.File.Exists(IO.Path.Combine(folder, "vbc.exe")) Then
            Return folder & IO.Path.DirectorySeparatorChar
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The devenv.exe of the requested version, or "" when that version is not installed.
    ''' </summary>
    Public Function VisualStudioPath(ByVal version As VisualStudioVersionEnum) As String
        Select Case version
            Case VisualStudioVersionEnum.VS2003 : Return VS2003Path
            Case VisualStudioVersionEnum.VS2005 : Return VS2005Path
            Case VisualStudioVersionEnum.VS2008 : Return VS2008Path
            Case VisualStudioVersionEnum.VS2010 : Return VS2010Path
            Case VisualStudioVersionEnum.VS2012 : Return VS2012Path
            Case VisualStudioVersionEnum.VS2013 : Return VS2013Path
            Case VisualStudioVersionEnum.VS2015 : Return VS2015Path
            Case VisualStudioVersionEnum.VS2017 : Return VS2017Path
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' The newest Visual Studio installed; with none installed, the newest version the converter
    ''' supports.
    ''' </summary>
    Public Function HighestVSVersionInstalled() As VisualStudioVersionEnum
        For v As Integer = VisualStudioVersionEnum.VS2017 To VisualStudioVersionEnum.VS2003 Step -1
            If VisualStudioPath(CType(v, VisualStudioVersionEnum)) <> "" Then
                Return CType(v, VisualStudioVersionEnum)
            End If
        Next
        Return VisualStudioVersionEnum.VS2017
    End Function

    Public Function VisualStudioVersionToString(ByVal version As VisualStudioVersionEnum) As String
        Select Case version
            Case VisualStudioVersionEnum.VS2003 : Return "2003"
            Case VisualStudioVersionEnum.VS2005 : Return "2005"
            Case VisualStudioVersionEnum.VS2008 : Return "2008"
            Case VisualStudioVersionEnum.VS2010 : Return "2010"
            Case VisualStudioVersionEnum.VS2012 : Return "2012"
            Case VisualStudioVersionEnum.VS2013 : Return "2013"
            Case VisualStudioVersionEnum.VS2015 : Return "2015"
            Case VisualStudioVersionEnum.VS2017 : Return "2017"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Accepts "2010" as well as "VS2010"; anything else is Undetermined.
    ''' </summary>
    Public Function VisualStudioVersionFromString(ByVal version As String) As VisualStudioVersionEnum
        If version Is Nothing Then Return VisualStudioVersionEnum.Undetermined
        Dim s As String = version.Trim.ToUpper
        If s.StartsWith("VS") Then s = s.Substring(2).Trim
        Select Case s
            Case "2003" : Return VisualStudioVersionEnum.VS2003
            Case "2005" : Return VisualStudioVersionEnum.VS2005
            Case "2008" : Return VisualStudioVersionEnum.VS2008
            Case "2010" : Return VisualStudioVersionEnum.VS2010
            Case "2012" : Return VisualStudioVersionEnum.VS2012
            Case "2013" : Return VisualStudioVersionEnum.VS2013
            Case "2015" : Return VisualStudioVersionEnum.VS2015
            Case "2017" : Return VisualStudioVersionEnum.VS2017
            Case Else : Return VisualStudioVersionEnum.Undetermined
        End Select
    End Function

    ''' <summary>
    ''' The Visual Studio version that wrote a .vbproj, from its ToolsVersion, target framework or
    ''' product version. Undetermined when the file cannot be read.
    ''' </summary>
    Public Function ProjectFileVersion(ByVal projectFileName As String) As VisualStudioVersionEnum
        Try
            If projectFileName Is Nothing OrElse Not IO.File.Exists(projectFileName) Then
                Return VisualStudioVersionEnum.Undetermined
            End If
            Dim text As String = ReadFileToString(projectFileName)

            Dim toolsVersion As String = FirstMatch(text, "ToolsVersion\s*=\s*""([0-9.]+)""")
            Select Case toolsVersion
                Case "15.0" : Return VisualStudioVersionEnum.VS2017
                Case "14.0" : Return VisualStudioVersionEnum.VS2015
                Case "12.0" : Return VisualStudioVersionEnum.VS2013
            End Select
            If Regex.IsMatch(text, "<Project\s+Sdk\s*=", RegexOptions.IgnoreCase) Then
                Return VisualStudioVersionEnum.VS2017
            End If

            Dim framework As String = FirstMatch(text, "<TargetFrameworkVersion>\s*v([0-9.]+)\s*</TargetFrameworkVersion>")
            If framework Like "4.6*" OrElse framework Like "4.7*" Then Return VisualStudioVersionEnum.VS2015
            If framework Like "4.5.1*" OrElse framework Like "4.5.2*" Then Return VisualStudioVersionEnum.VS2013
            If framework Like "4.5*" Then Return VisualStudioVersionEnum.VS2012

            Dim productVersion As String = FirstMatch(text, "<ProductVersion>\s*([0-9.]+)\s*</ProductVersion>")
            If productVersion = "" Then productVersion = FirstMatch(text, "ProductVersion\s*=\s*""([0-9.]+)""")
            If productVersion Like "10.*" OrElse framework Like "4.0*" OrElse toolsVersion = "4.0" Then Return VisualStudioVersionEnum.VS2010
            If framework Like "3.5*" OrElse toolsVersion = "3.5" Then Return VisualStudioVersionEnum.VS2008
            If productVersion Like "7.*" Then Return VisualStudioVersionEnum.VS2003
            If productVersion Like "8.*" Then Return VisualStudioVersionEnum.VS2005
            If productVersion Like "9.*" Then Return VisualStudioVersionEnum.VS2008
            If framework Like "2.0*" OrElse framework Like "3.0*" Then Return VisualStudioVersionEnum.VS2005

            Return VisualStudioVersionEnum.VS2008
        Catch ex As Exception
            HandleException(ex)
            Return VisualStudioVersionEnum.Undetermined
        End Try
    End Function

    Private Function FirstMatch(ByVal text As String, ByVal pattern As String) As String
        Dim m As Match = Regex.Match(text, pattern, RegexOptions.IgnoreCase)
        If m.Success Then Return m.Groups(1).Value
        Return ""
    End Function

    Private Function DevEnvPathForVersion(ByVal version As String) As String
        For Each root As String In New String() {"SOFTWARE\Microsoft\VisualStudio\", "SOFTWARE\WOW6432Node\Microsoft\VisualStudio\"}
            Dim installDir As String = RegistryString(root & version, "InstallDir")
            If installDir <> "" Then
                Dim devenv As String = IO.Path.Combine(installDir, "devenv.exe")
                If IO.File.Exists(devenv) Then Return devenv
            End If
        Next
        Return ""
    End Function

    Private Function RegistryString(ByVal keyName As String, ByVal valueName As String) As String
        Try
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(keyName)
                If key Is Nothing Then Return ""
                Dim value As Object = key.GetValue(valueName)
                If value Is Nothing Then Return ""
                Return CStr(value)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function RegistryInteger(ByVal keyName As String, ByVal valueName As String) As Integer
        Dim s As String = RegistryString(keyName, valueName)
        Dim result As Integer
        If Integer.TryParse(s, result) Then Return result
        Return 0
    End Function

    Private Function RegistryValueIsOne(ByVal keyName As String, ByVal valueName As String) As Boolean
        Return RegistryInteger(keyName, valueName) = 1
    End Function

#End Region

#Region "Folders and file names"

    ''' <summary>
    ''' The folder shared by the program and its converter processes, ending with a path
    ''' separator. Made on first use; where the common folder cannot be written, the user's own
    ''' application data folder is used.
    ''' </summary>
    Public Function CommonApplicationDataPath() As String
        If m_CommonApplicationDataPath <> "" Then Return m_CommonApplicationDataPath
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), AppName)
        Try
            IO.Directory.CreateDirectory(folder)
            Dim probe As String = IO.Path.Combine(folder, Guid.NewGuid.ToString & ".tmp")
            IO.File.WriteAllText(probe, "")
            IO.File.Delete(probe)
        Catch ex As Exception
            folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), AppName)
            IO.Directory.CreateDirectory(folder)
        End Try
        m_CommonApplicationDataPath = folder & IO.Path.DirectorySeparatorChar
        Return m_CommonApplicationDataPath
    End Function

    ''' <summary>
    ''' The folder of the running program, ending with a path separator.
    ''' </summary>
    Public Function ApplicationStartupPath() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        If Not folder.EndsWith(IO.Path.DirectorySeparatorChar) Then folder &= IO.Path.DirectorySeparatorChar
        Return folder
    End Function

    ''' <summary>
    ''' Log of the exceptions caught by HandleException, read by the Exceptions screen.
    ''' </summary>
    Public ReadOnly Property ExceptionLogPath() As String
        Get
            Return CommonApplicationDataPath() & "Exceptions.txt"
        End Get
    End Property

    ''' <summary>
    ''' File through which the program and a converter process pass SQL ("sql") or a table ("dt").
    ''' </summary>
    Public Function CacheFileName(ByVal processId As Integer, ByVal extension As String) As String
        Return CommonApplicationDataPath() & processId & "." & extension
    End Function

    ''' <summary>
    ''' File into which the build of a converted project writes its output (devenv /out), read
    ''' back by CompileResultFromResultsFile; the project id follows the last underscore.
    ''' </summary>
    Public Function CompilerResultsFileName(ByVal projectId As Integer) As String
        Return CommonApplicationDataPath() & "compilerresults_" & projectId & ".txt"
    End Function

    ''' <summary>
    ''' File of "vbLine,csLine" pairs for one converted file.
    ''' </summary>
    Public Function LineCrossReferenceFileName(ByVal fileId As Integer) As String
        Return CommonApplicationDataPath() & fileId & ".xref"
    End Function

#End Region

#Region "Files"

    ''' <summary>
    ''' The name of a file without its folder, whether the path is written with / or \.
    ''' </summary>
    Public Function FileNameWithoutDirectory(ByVal fileName As String) As String
        Return fileName.Substring(fileName.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
    End Function

    ''' <summary>
    ''' The whole file, or "" when it is missing. A file locked by another process is tried five
    ''' times, half a second apart.
    ''' </summary>
    Public Function ReadFileToString(ByVal fileName As String) As String
        Try
            Dim tries As Integer = 0
            Do
                Try
                    Using sr As New IO.StreamReader(fileName, FileEncodingSetting(), ApplicationSettings.DetectBom)
                        Return sr.ReadToEnd
                    End Using
                Catch ex As IO.FileNotFoundException
                    Return ""
                Catch ex As IO.DirectoryNotFoundException
                    Return ""
                Catch ex As IO.IOException
                    tries += 1
                    If tries >= 5 Then
                        HandleException(ex)
                        Return ""
                    End If
                    Threading.Thread.Sleep(500)
                End Try
            Loop
        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The encoding chosen in the FileEncoding setting: 0 the system default, otherwise a code
    ''' page number.
    ''' </summary>
    Private Function FileEncodingSetting() As System.Text.Encoding
        Try
            If ApplicationSettings.FileEncoding > 0 Then
                Return System.Text.Encoding.GetEncoding(ApplicationSettings.FileEncoding)
            End If
        Catch ex As Exception
        End Try
        Return System.Text.Encoding.Default
    End Function

    ''' <summary>
    ''' The number held in the file. Throws when the file is missing or holds no number.
    ''' </summary>
    Public Function ReadFileToInt(ByVal fileName As String) As Integer
        Return CInt(ReadFileToString(fileName).Trim)
    End Function

    Public Sub WriteStringToFile(ByVal fileName As String, ByVal text As String)
        Using sw As New IO.StreamWriter(fileName)
            sw.Write(text)
        End Using
    End Sub

    Public Sub WriteIntToFile(ByVal fileName As String, ByVal value As Integer)
        WriteStringToFile(fileName, CStr(value))
    End Sub

    ''' <summary>
    ''' The lines of the file (empty when it cannot be read). With readAll, contents receives the
    ''' whole text as well.
    ''' </summary>
    Public Function ReadFileToLines(ByVal fileName As String, ByVal readAll As Boolean, ByRef contents As String) As ArrayList
        Dim result As New ArrayList
        Try
            Dim text As String = ReadFileToString(fileName)
            If readAll Then contents = text
            If text = "" Then Return result
            text = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            If text.EndsWith(vbLf) Then text = text.Substring(0, text.Length - 1)
            result.AddRange(Split(text, vbLf))
        Catch ex As Exception
            HandleException(ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Makes the folder of a file name (or a folder name ending with a separator) when it is
    ''' missing.
    ''' </summary>
    Public Sub CreateDirectoryIfNeeded(ByVal fileName As String)
        Try
            If fileName Is Nothing OrElse fileName = "" Then Return
            Dim folder As String = IO.Path.GetDirectoryName(fileName)
            If folder IsNot Nothing AndAlso folder <> "" AndAlso Not IO.Directory.Exists(folder) Then
                IO.Directory.CreateDirectory(folder)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

#Region "Strings"

    Private ReadOnly WhitespaceChars As Char() = {Chr(9), Chr(10), Chr(11), Chr(12), Chr(13), Chr(32), ChrW(160)}

    ''' <summary>
    ''' The text without leading and trailing blanks, tabs and line breaks.
    ''' </summary>
    Public Function StripWhitespace(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Trim(WhitespaceChars)
    End Function

    ''' <summary>
    ''' Shifts every character code by 100 so the text cannot be read at a glance.
    ''' </summary>
    Public Function SimpleEncrypt(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder(s.Length)
        For Each c As Char In s
            sb.Append(ChrW((AscW(c) + 100) And &HFFFF))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' 1-based position of find in a C# line, outside string and character literals and before
    ''' a // comment (unless find is the comment itself); 0 when it is not there.
    ''' </summary>
    Public Function SearchTargetLineFor(ByVal text As String, ByVal find As String) As Integer
        If text Is Nothing OrElse find Is Nothing OrElse find = "" Then Return 0
        Dim i As Integer = 0
        Dim n As Integer = text.Length
        Do While i < n
            Dim c As Char = text(i)
            If c = "@"c AndAlso i + 1 < n AndAlso text(i + 1) = """"c Then
                ' verbatim string: "" stands for one quote
                i += 2
                Do While i < n
                    If text(i) = """"c Then
                        If i + 1 < n AndAlso text(i + 1) = """"c Then
                            i += 2
                            Continue Do
                        End If
                        Exit Do
                    End If
                    i += 1
                Loop
                i += 1
                Continue Do
            End If
            If c = """"c OrElse c = "'"c Then
                Dim quote As Char = c
                i += 1
                Do While i < n AndAlso text(i) <> quote
                    If text(i) = "\"c Then i += 1
                    i += 1
                Loop
                i += 1
                Continue Do
            End If
            If String.CompareOrdinal(text, i, find, 0, find.Length) = 0 Then
                Return i + 1
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso text(i + 1) = "/"c Then
                Return 0
            End If
            i += 1
        Loop
        Return 0
    End Function

#End Region

#Region "Target files"

    ''' <summary>
    ''' The C# file name of a VB file, relative to the project folder ("Forms\Form1.cs"); a file
    ''' outside the project folder keeps only its own name.
    ''' </summary>
    Public Function TargetCSharpFileName(ByVal vbFileName As String, ByVal projectDirectory As String) As String
        If vbFileName Is Nothing Then Return ""
        Dim relative As String = vbFileName
        If projectDirectory IsNot Nothing AndAlso projectDirectory <> "" AndAlso
            vbFileName.StartsWith(projectDirectory, StringComparison.OrdinalIgnoreCase) Then
            relative = vbFileName.Substring(projectDirectory.Length)
        ElseIf IO.Path.IsPathRooted(vbFileName) OrElse vbFileName.StartsWith(".") Then
            relative = IO.Path.GetFileName(vbFileName)
        End If
        relative = relative.TrimStart("\"c, "/"c)
        If relative.ToUpper.EndsWith(".VB") Then
            relative = relative.Substring(0, relative.Length - 3) & "." & TargetLanguageFileExtension
        End If
        Return relative
    End Function

    ''' <summary>
    ''' Folder for the C# copies of linked files kept in the given folder: the LinkedFileTargetFolder
    ''' setting, else a target language folder ("CS") beside the linked files' folder. Ends with a
    ''' path separator.
    ''' </summary>
    Public Function BuildLinkedFileTargetFolder(ByVal folder As String) As String
        Dim result As String = ApplicationSettings.LinkedFileTargetFolder
        If result Is Nothing OrElse result.Trim = "" Then
            Dim parent As String = IO.Path.GetDirectoryName(folder.TrimEnd("\"c, "/"c))
            If parent Is Nothing OrElse parent = "" Then parent = folder
            result = IO.Path.Combine(parent, TargetLanguageDirectory)
        End If
        result = result.Trim
        If Not (result.EndsWith("\") OrElse result.EndsWith("/")) Then result &= IO.Path.DirectorySeparatorChar
        Return result
    End Function

    ''' <summary>
    ''' False for names whose qualifier C# code must keep even when their namespace is imported:
    ''' the VB6 compatibility namespaces.
    ''' </summary>
    Public Function RemoveQualifiersFor(ByVal identifier As String) As Boolean
        If identifier Is Nothing Then Return False
        Dim upper As String = identifier.ToUpper
        If upper Like "MICROSOFT.VISUALBASIC.COMPATIBILITY.VB6.*" Then Return False
        If upper Like "MICROSOFT.VISUALBASIC.POWERPACKS.PRINTING.COMPATIBILITY.VB6.*" Then Return False
        Return True
    End Function

#End Region

#Region "Diagnostics"

    Private ReadOnly m_DiagnosticsLock As New Object

    ''' <summary>
    ''' Adds a line (time, process, category, action, detail) to the diagnostics file, the
    ''' DiagnosticsBaseFileName setting plus ".txt" (the application data folder when unset).
    ''' </summary>
    Public Sub WriteDiagnosticLine(ByVal category As String, ByVal action As String, ByVal detail As String)
        Try
            Dim baseName As String = ApplicationSettings.DiagnosticsBaseFileName
            If baseName Is Nothing OrElse baseName = "" Then baseName = CommonApplicationDataPath() & "Diagnostics"
            SyncLock m_DiagnosticsLock
                Using sw As New IO.StreamWriter(baseName & ".txt", True)
                    sw.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & vbTab & Process.GetCurrentProcess().Id & vbTab & category & vbTab & action & vbTab & detail)
                End Using
            End SyncLock
        Catch ex As Exception
            Debug.WriteLine(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Reflection"

    ''' <summary>
    ''' The types of an assembly; when some cannot be loaded, the ones that could.
    ''' </summary>
    Public Function GetTypes(ByVal assem As Reflection.Assembly) As Type()
        Try
            Return assem.GetTypes()
        Catch ex As Reflection.ReflectionTypeLoadException
            Dim loaded As New List(Of Type)
            For Each t As Type In ex.Types
                If t IsNot Nothing Then loaded.Add(t)
            Next
            Return loaded.ToArray
        End Try
    End Function

    ''' <summary>
    ''' The fields of a type in declaration order; for an enum, "value__" and then its members.
    ''' </summary>
    Public Function GetMembers(ByVal t As Type) As Reflection.MemberInfo()
        Return t.GetFields()
    End Function

#End Region

#Region "Characters and C# text"

    ''' <summary>
    ''' True when the (first) character is 0-9.
    ''' </summary>
    Public Function IsDigit(ByVal c As String) As Boolean
        If c Is Nothing OrElse c = "" Then Return False
        Return c(0) >= "0"c AndAlso c(0) <= "9"c
    End Function

    ''' <summary>
    ''' Length of the first argument in C# text: up to the first comma or closing parenthesis
    ''' outside parentheses, brackets, braces and literals.
    ''' </summary>
    Public Function ArgLength(ByVal argument As String) As Integer
        If argument Is Nothing Then Return 0
        Dim depth As Integer = 0
        Dim i As Integer = 0
        Do While i < argument.Length
            Dim c As Char = argument(i)
            Select Case c
                Case """"c, "'"c
                    i = EndOfLiteral(argument, i)
                Case "("c, "["c, "{"c
                    depth += 1
                Case ")"c, "]"c, "}"c
                    If depth = 0 Then Return i
                    depth -= 1
                Case ","c
                    If depth = 0 Then Return i
            End Select
            i += 1
        Loop
        Return argument.Length
    End Function

    ''' <summary>
    ''' Index of the closing quote of the C# literal that opens at start (or the last index).
    ''' </summary>
    Private Function EndOfLiteral(ByVal text As String, ByVal start As Integer) As Integer
        Dim quote As Char = text(start)
        Dim verbatim As Boolean = quote = """"c AndAlso start > 0 AndAlso text(start - 1) = "@"c
        Dim i As Integer = start + 1
        Do While i < text.Length
            If verbatim Then
                If text(i) = """"c Then
                    If i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        i += 2
                        Continue Do
                    End If
                    Return i
                End If
            Else
                If text(i) = "\"c Then
                    i += 2
                    Continue Do
                End If
                If text(i) = quote Then Return i
            End If
            i += 1
        Loop
        Return text.Length - 1
    End Function

    ''' <summary>
    ''' Replaces find with replacement in a C# line from position start (0-based) on, outside
    ''' string and character literals and before a // comment.
    ''' </summary>
    Public Function TargetLineReplace(ByVal text As String, ByVal find As String, ByVal replacement As String, Optional ByVal start As Integer = 0) As String
        If text Is Nothing OrElse find Is Nothing OrElse find = "" Then Return text
        If replacement Is Nothing Then replacement = ""
        Dim sb As New System.Text.StringBuilder
        If start > 0 Then
            If start >= text.Length Then Return text
            sb.Append(text, 0, start)
        Else
            start = 0
        End If
        Dim i As Integer = start
        Do While i < text.Length
            Dim c As Char = text(i)
            If c = """"c OrElse c = "'"c Then
                Dim e As Integer = EndOfLiteral(text, i)
                sb.Append(text, i, e - i + 1)
                i = e + 1
                Continue Do
            End If
            If c = "/"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = "/"c Then
                sb.Append(text, i, text.Length - i)
                Exit Do
            End If
            If String.CompareOrdinal(text, i, find, 0, find.Length) = 0 Then
                sb.Append(replacement)
                i += find.Length
                Continue Do
            End If
            sb.Append(c)
            i += 1
        Loop
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The expression without parentheses that enclose all of it: "((a + b))" gives "a + b".
    ''' </summary>
    Public Function RemoveOutsideParenthesis(ByVal expression As String) As String
        If expression Is Nothing Then Return ""
        Dim s As String = expression.Trim
        Do While s.Length >= 2 AndAlso s.StartsWith("(") AndAlso s.EndsWith(")") AndAlso ClosingParenIndex(s, 0) = s.Length - 1
            s = s.Substring(1, s.Length - 2).Trim
        Loop
        Return s
    End Function

    ''' <summary>
    ''' Index of the parenthesis closing the one at open, outside literals; -1 when there is none.
    ''' </summary>
    Private Function ClosingParenIndex(ByVal text As String, ByVal open As Integer) As Integer
        Dim depth As Integer = 0
        Dim i As Integer = open
        Do While i < text.Length
            Dim c As Char = text(i)
            If c = """"c OrElse c = "'"c Then
                i = EndOfLiteral(text, i)
            ElseIf c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                depth -= 1
                If depth = 0 Then Return i
            End If
            i += 1
        Loop
        Return -1
    End Function

#End Region

#Region "VB string replacements"

    ''' <summary>
    ''' Applies the active VB string replacements of the settings to every line, in place. Code is
    ''' always searched; string literals and comments only when the replacement says so.
    ''' </summary>
    Public Sub DoVBStringReplacements(ByVal lines As ArrayList)
        Try
            If lines Is Nothing Then Return
            Dim replacements As New List(Of StringReplacement)
            For Each sr As StringReplacement In ApplicationSettings.GetStringReplacements()
                If sr.IsActive AndAlso sr.VbCs IsNot Nothing AndAlso sr.IsVBReplacement AndAlso sr.Find <> "" Then
                    replacements.Add(sr)
                End If
            Next
            If replacements.Count = 0 Then Return
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = CStr(lines(i))
                For Each sr As StringReplacement In replacements
                    line = ReplaceInVBLine(line, sr)
                Next
                lines(i) = line
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function ReplaceInVBLine(ByVal line As String, ByVal sr As StringReplacement) As String
        If line Is Nothing OrElse line = "" Then Return line
        Dim pattern As String = ReplacementPattern(sr)
        Dim options As RegexOptions = RegexOptions.None
        If Not sr.MatchCase Then options = RegexOptions.IgnoreCase
        Dim replacement As String = If(sr.Replace, "")
        If Not sr.IsRegexSearch Then replacement = replacement.Replace("$", "$$")

        ' The line is cut into code, string literal and comment parts; each part is searched on
        ' its own when the replacement covers it.
        Dim sb As New System.Text.StringBuilder
        Dim i As Integer = 0
        Dim codeStart As Integer = 0
        Do While i < line.Length
            Dim c As Char = line(i)
            If c = """"c Then
                sb.Append(Regex.Replace(line.Substring(codeStart, i - codeStart), pattern, replacement, options))
                Dim e As Integer = i + 1
                Do While e < line.Length
                    If line(e) = """"c Then
                        If e + 1 < line.Length AndAlso line(e + 1) = """"c Then
                            e += 2
                            Continue Do
                        End If
                        Exit Do
                    End If
                    e += 1
                Loop
                If e >= line.Length Then e = line.Length - 1
                Dim literal As String = line.Substring(i, e - i + 1)
                If sr.IncludeStringLiterals Then literal = Regex.Replace(literal, pattern, replacement, options)
                sb.Append(literal)
                i = e + 1
                codeStart = i
                Continue Do
            End If
            If c = "'"c OrElse (Char.ToUpper(c) = "R"c AndAlso IsRemComment(line, i)) Then
                sb.Append(Regex.Replace(line.Substring(codeStart, i - codeStart), pattern, replacement, options))
                Dim comment As String = line.Substring(i)
                If sr.IncludeComments Then comment = Regex.Replace(comment, pattern, replacement, options)
                sb.Append(comment)
                Return sb.ToString
            End If
            i += 1
        Loop
        sb.Append(Regex.Replace(line.Substring(codeStart), pattern, replacement, options))
        Return sb.ToString
    End Function

    Private Function IsRemComment(ByVal line As String, ByVal i As Integer) As Boolean
        If i + 3 > line.Length Then Return False
        If String.Compare(line.Substring(i, 3), "REM", StringComparison.OrdinalIgnoreCase) <> 0 Then Return False
        If i > 0 AndAlso (Char.IsLetterOrDigit(line(i - 1)) OrElse line(i - 1) = "_"c) Then Return False
        Return i + 3 = line.Length OrElse Char.IsWhiteSpace(line(i + 3))
    End Function

    ''' <summary>
    ''' The replacement's search text as a regular expression.
    ''' </summary>
    Private Function ReplacementPattern(ByVal sr As StringReplacement) As String
        Dim pattern As String
        If sr.IsRegexSearch Then
            pattern = sr.Find
        ElseIf sr.IsWildcardSearch Then
            pattern = LikePatternToRegex(sr.Find)
        Else
            pattern = Regex.Escape(sr.Find)
        End If
        If sr.MatchWord Then pattern = "\b" & pattern & "\b"
        Return pattern
    End Function

    ''' <summary>
    ''' A VB Like pattern (? * # [list] [!list]) as a regular expression.
    ''' </summary>
    Private Function LikePatternToRegex(ByVal likePattern As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim i As Integer = 0
        Do While i < likePattern.Length
            Dim c As Char = likePattern(i)
            Select Case c
                Case "?"c : sb.Append(".")
                Case "*"c : sb.Append(".*?")
                Case "#"c : sb.Append("\d")
                Case "["c
                    Dim e As Integer = likePattern.IndexOf("]"c, i + 1)
                    If e < 0 Then
                        sb.Append("\[")
                    Else
                        Dim list As String = likePattern.Substring(i + 1, e - i - 1)
                        If list.StartsWith("!") Then list = "^" & list.Substring(1)
                        sb.Append("[" & list.Replace("\", "\\") & "]")
                        i = e
                    End If
                Case Else
                    sb.Append(Regex.Escape(c.ToString))
            End Select
            i += 1
        Loop
        Return sb.ToString
    End Function

#End Region

#Region "Types in C# text"

    ''' <summary>
    ''' VB type characters: % Integer, &amp; Long, @ Decimal, ! Single, # Double, $ String.
    ''' </summary>
    Public Function IsTypeCharacter(ByVal c As Char) As Boolean
        Return "%&@!#$".IndexOf(c) >= 0
    End Function

    ''' <summary>
    ''' The VB type a type character stands for; "" for any other character.
    ''' </summary>
    Public Function GetTypeFromCharacter(ByVal c As String) As String
        Select Case c
            Case "%" : Return "Integer"
            Case "&" : Return "Long"
            Case "@" : Return "Decimal"
            Case "!" : Return "Single"
            Case "#" : Return "Double"
            Case "$" : Return "String"
            Case Else : Return ""
        End Select
    End Function

    Private Function BareTypeName(ByVal typeName As String) As String
        If typeName Is Nothing Then Return ""
        Dim s As String = typeName.Trim
        If s.StartsWith("global::") Then s = s.Substring(8)
        If s.StartsWith("System.") Then s = s.Substring(7)
        Return s
    End Function

    Public Function IsStringType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "string", "String" : Return True
            Case Else : Return False
        End Select
    End Function

    Public Function IsIntegerType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "int", "long", "short", "byte", "sbyte", "uint", "ulong", "ushort",
                 "Int32", "Int64", "Int16", "Byte", "SByte", "UInt32", "UInt64", "UInt16"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function IsDoubleType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "double", "float", "Double", "Single" : Return True
            Case Else : Return False
        End Select
    End Function

    Private Function IsDecimalType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "decimal", "Decimal" : Return True
            Case Else : Return False
        End Select
    End Function

    Private Function IsBooleanType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "bool", "Boolean" : Return True
            Case Else : Return False
        End Select
    End Function

    Private Function IsCharType(ByVal typeName As String) As Boolean
        Select Case BareTypeName(typeName)
            Case "char", "Char" : Return True
            Case Else : Return False
        End Select
    End Function

    Private Function IsDateType(ByVal typeName As String) As Boolean
        Return BareTypeName(typeName) = "DateTime"
    End Function

    Private Function IsNumericType(ByVal typeName As String) As Boolean
        Return IsIntegerType(typeName) OrElse IsDoubleType(typeName) OrElse IsDecimalType(typeName)
    End Function

    ''' <summary>
    ''' The C# keyword of a numeric type ("Int32" gives "int").
    ''' </summary>
    Private Function NumericKeyword(ByVal typeName As String) As String
        Select Case BareTypeName(typeName)
            Case "Int32" : Return "int"
            Case "Int64" : Return "long"
            Case "Int16" : Return "short"
            Case "Byte" : Return "byte"
            Case "SByte" : Return "sbyte"
            Case "UInt32" : Return "uint"
            Case "UInt64" : Return "ulong"
            Case "UInt16" : Return "ushort"
            Case "Double" : Return "double"
            Case "Single" : Return "float"
            Case "Decimal" : Return "decimal"
            Case Else : Return BareTypeName(typeName)
        End Select
    End Function

    ''' <summary>
    ''' True when C# converts a value of type from to type target without a cast.
    ''' </summary>
    Private Function IsImplicitNumericConversion(ByVal from As String, ByVal target As String) As Boolean
        Dim f As String = NumericKeyword(from)
        Dim t As String = NumericKeyword(target)
        If f = t Then Return True
        Select Case f
            Case "sbyte" : Return "short int long float double decimal".Split(" "c).Contains(t)
            Case "byte" : Return "short ushort int uint long ulong float double decimal".Split(" "c).Contains(t)
            Case "short" : Return "int long float double decimal".Split(" "c).Contains(t)
            Case "ushort" : Return "int uint long ulong float double decimal".Split(" "c).Contains(t)
            Case "int" : Return "long float double decimal".Split(" "c).Contains(t)
            Case "uint" : Return "long ulong float double decimal".Split(" "c).Contains(t)
            Case "long", "ulong" : Return "float double decimal".Split(" "c).Contains(t)
            Case "float" : Return t = "double"
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' True when the C# expression is one operand (name, literal, call, or parenthesized) and
    ''' needs no parentheses before a member access or after a cast.
    ''' </summary>
    Private Function IsSimpleExpression(ByVal expression As String) As Boolean
        Dim s As String = expression.Trim
        If s = "" Then Return False
        If s.StartsWith("(") AndAlso ClosingParenIndex(s, 0) = s.Length - 1 Then Return True
        If s.StartsWith("""") OrElse s.StartsWith("@""") OrElse s.StartsWith("'") Then
            Dim start As Integer = If(s.StartsWith("@"), 1, 0)
            Return EndOfLiteral(s, start) = s.Length - 1
        End If
        Dim depth As Integer = 0
        Dim i As Integer = 0
        Do While i < s.Length
            Dim c As Char = s(i)
            If c = """"c OrElse c = "'"c Then
                i = EndOfLiteral(s, i)
            ElseIf c = "("c OrElse c = "["c Then
                depth += 1
            ElseIf c = ")"c OrElse c = "]"c Then
                depth -= 1
            ElseIf depth = 0 AndAlso Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "@"c) Then
                Return False
            End If
            i += 1
        Loop
        Return True
    End Function

    Private Function Parenthesized(ByVal expression As String) As String
        If IsSimpleExpression(expression) Then Return expression.Trim
        Return "(" & expression.Trim & ")"
    End Function

    ''' <summary>
    ''' The expression cast to the C# type: "(short)5".
    ''' </summary>
    Public Function CastTo(ByVal expression As String, ByVal typeName As String) As String
        Return "(" & typeName & ")" & Parenthesized(expression)
    End Function

    ''' <summary>
    ''' The value VB gives a variable of the C# type before anything is assigned: 0, false,
    ''' '\0', a new structure, or null for reference types and arrays.
    ''' </summary>
    Public Function DefaultValueForType(ByVal typeName As String, Optional ByVal arrayDefinition As Object = Nothing, Optional ByVal typeToken As Object = Nothing) As String
        If arrayDefinition IsNot Nothing Then Return "null"
        Dim t As String = If(typeName, "").Trim
        If t = "" OrElse t.EndsWith("]") OrElse t.EndsWith("?") Then Return "null"
        If IsIntegerType(t) OrElse IsDoubleType(t) OrElse IsDecimalType(t) Then Return "0"
        If IsBooleanType(t) Then Return "false"
        If IsCharType(t) Then Return "'\0'"
        If IsDateType(t) Then Return "new DateTime()"
        If IsStringType(t) OrElse BareTypeName(t) = "object" OrElse BareTypeName(t) = "Object" Then Return "null"
        If typeToken IsNot Nothing Then
            Try
                If CBool(typeToken.IsEnum()) Then Return "(" & t & ")0"
            Catch ex As Exception
            End Try
            Try
                If CBool(typeToken.IsStruct()) Then Return "new " & t & "()"
            Catch ex As Exception
            End Try
        End If
        Return "null"
    End Function

    ''' <summary>
    ''' The value (of C# type valueType) written so that it has C# type targetType, where VB
    ''' converts it without being asked. Nothing is added when either type is unknown or object,
    ''' or when C# converts the value by itself.
    ''' </summary>
    Public Function ConvertToTypeDontForce(ByVal value As String, ByVal targetType As String, ByVal valueType As String, Optional ByVal valueTypeToken As Object = Nothing, Optional ByVal targetTypeToken As Object = Nothing) As String
        Try
            If value Is Nothing Then Return value
            Dim v As String = value.Trim
            Dim target As String = BareTypeName(targetType)
            Dim source As String = BareTypeName(valueType)
            If v = "" OrElse v = "null" OrElse target = "" OrElse source = "" Then Return value
            If target = source Then Return value
            If target = "object" OrElse target = "Object" OrElse source = "object" OrElse source = "Object" Then Return value

            If IsStringType(target) Then
                If IsStringType(source) Then Return value
                If IsNumericType(source) OrElse IsBooleanType(source) OrElse IsCharType(source) OrElse IsDateType(source) Then
                    Return Parenthesized(v) & ".ToString()"
                End If
                Return value
            End If

            If IsNumericType(target) Then
                If IsNumericType(source) Then
                    If IsImplicitNumericConversion(source, target) Then Return value
                    ' A floating or decimal value rounds (to even) into an integral type, as CInt does;
                    ' a C# cast would truncate.
                    If IsIntegerType(target) AndAlso (IsDoubleType(source) OrElse IsDecimalType(source)) Then
                        Select Case NumericKeyword(target)
                            Case "int" : Return "System.Convert.ToInt32(" & v & ")"
                            Case "long" : Return "System.Convert.ToInt64(" & v & ")"
                            Case "short" : Return "System.Convert.ToInt16(" & v & ")"
                            Case "byte" : Return "System.Convert.ToByte(" & v & ")"
                            Case "sbyte" : Return "System.Convert.ToSByte(" & v & ")"
                            Case "uint" : Return "System.Convert.ToUInt32(" & v & ")"
                            Case "ulong" : Return "System.Convert.ToUInt64(" & v & ")"
                            Case "ushort" : Return "System.Convert.ToUInt16(" & v & ")"
                        End Select
                    End If
                    Return CastTo(v, NumericKeyword(target))
                End If
                If IsStringType(source) Then Return NumericKeyword(target) & ".Parse(" & v & ")"
                If IsCharType(source) Then Return CastTo(v, NumericKeyword(target))
                Return value
            End If

            If IsBooleanType(target) AndAlso IsStringType(source) Then Return "bool.Parse(" & v & ")"
            If IsDateType(target) AndAlso IsStringType(source) Then Return "DateTime.Parse(" & v & ")"
            If IsCharType(target) AndAlso IsStringType(source) Then Return "System.Convert.ToChar(" & v & ")"

            If targetTypeToken IsNot Nothing AndAlso IsIntegerType(source) Then
                Try
                    If CBool(targetTypeToken.IsEnum()) Then Return CastTo(v, targetType.Trim)
                Catch ex As Exception
                End Try
            End If
            Return value
        Catch ex As Exception
            HandleException(ex)
            Return value
        End Try
    End Function

#End Region

#Region "Installed versions and default target folder (About and project options screens)"

    ''' <summary>
    ''' The Visual Studio versions found by DetectVisualStudioVersionsInstalled, oldest first
    ''' ("2008, 2010"); "None" when none was found.
    ''' </summary>
    Public Function InstalledVersionNames() As String
        Dim names As New List(Of String)
        For v As Integer = VisualStudioVersionEnum.VS2003 To VisualStudioVersionEnum.VS2017
            If VisualStudioPath(CType(v, VisualStudioVersionEnum)) <> "" Then
                names.Add(VisualStudioVersionToString(CType(v, VisualStudioVersionEnum)))
            End If
        Next
        If names.Count = 0 Then Return "None"
        Return String.Join(", ", names.ToArray)
    End Function

    ''' <summary>
    ''' The .NET framework versions found by DetectDotNetFrameworkVersionsInstalled, oldest first
    ''' ("2.0, 3.5, 4.0"); "None" when none was found.
    ''' </summary>
    Public Function NetFrameworkList() As String
        Dim names As New List(Of String)
        If DotNet11 Then names.Add("1.1")
        If DotNet20 Then names.Add("2.0")
        If DotNet35 Then names.Add("3.5")
        If DotNet40 Then names.Add("4.0")
        If DotNet45 Then names.Add("4.5")
        If DotNet451 Then names.Add("4.5.1")
        If DotNet453 Then names.Add("4.5.3")
        If names.Count = 0 Then Return "None"
        Return String.Join(", ", names.ToArray)
    End Function

    ''' <summary>
    ''' The folder a project is converted into when no other folder is chosen, ending with a path
    ''' separator: a folder named after the project in the DefaultTargetFolder setting, else a
    ''' target language folder ("CS") beside the project file, as InsertOrFindProject sets a new
    ''' project's TargetDirectory.
    ''' </summary>
    Public Function DefaultTargetDirectory(ByVal projectFileName As String) As String
        Dim result As String
        If ApplicationSettings.DefaultTargetFolder <> "" Then
            result = IO.Path.Combine(ApplicationSettings.DefaultTargetFolder, IO.Path.GetFileNameWithoutExtension(projectFileName))
        Else
            result = IO.Path.Combine(IO.Path.GetDirectoryName(projectFileName), TargetLanguageDirectory)
        End If
        If Not (result.EndsWith("\") OrElse result.EndsWith("/")) Then result &= IO.Path.DirectorySeparatorChar
        Return result
    End Function

#End Region

#Region "String substitution test (string substitution screen)"

    ''' <summary>
    ''' Applies one string replacement to every line, in place, as DoVBStringReplacements applies
    ''' the stored ones (whether it is active or not); returns the number of lines it changed.
    ''' </summary>
    Public Function ApplySubstitution(ByVal lines As ArrayList, ByVal replacement As StringReplacement) As Integer
        Dim changed As Integer = 0
        Try
            If lines Is Nothing OrElse replacement.Find Is Nothing OrElse replacement.Find = "" Then Return 0
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = CStr(lines(i))
                Dim result As String = ReplaceInVBLine(line, replacement)
                If result <> line Then
                    lines(i) = result
                    changed += 1
                End If
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
        Return changed
    End Function

#End Region

#Region "Paths"

    ''' <summary>
    ''' The path of a file relative to a folder ("sub\File.vb" for "C:\p\sub\File.vb" and "C:\p"), or
    ''' the path unchanged when it does not lie in that folder. Case is ignored.
    ''' </summary>
    Public Function GetRelativePath(ByVal path As String, ByVal folder As String) As String
        If path Is Nothing OrElse folder Is Nothing OrElse folder = "" Then Return path
        Dim prefix As String = folder
        If Not (prefix.EndsWith("\") OrElse prefix.EndsWith("/")) Then prefix &= IO.Path.DirectorySeparatorChar
        If path.Length > prefix.Length AndAlso String.Compare(path, 0, prefix, 0, prefix.Length, StringComparison.OrdinalIgnoreCase) = 0 Then
            Return path.Substring(prefix.Length)
        End If
        Return path
    End Function

#End Region

    ''' <summary>
    ''' True on 32-bit Windows, where the 64-bit download of a framework does not apply.
    ''' </summary>
    Public Function Is32BitWindows() As Boolean
        Return Not Environment.Is64BitOperatingSystem
    End Function

End Module

''' <summary>
''' The events of a check run as the checking window names them; each is the converter's
''' ConversionEventType of the same meaning (the event byte of message 23488). Those the converter
''' never raises lie above 100.
''' </summary>
Public Enum CheckEventType As Integer
    cc_finishedsearchproject = ModCommon.ConversionEventType.CheckBegin
    cc_Finished = ModCommon.ConversionEventType.CheckEnd
    cc_FinishedCheckProject = ModCommon.ConversionEventType.StatusMessage
    cc_AddProblem = ModCommon.ConversionEventType.FileCheckStarted
    cc_filesearchfinished = ModCommon.ConversionEventType.ProblemFound
    cc_ProjectFinished = ModCommon.ConversionEventType.ProjectCheckFinished
    cc_PercentDone = ModCommon.ConversionEventType.ConversionProgress
    cc_finishedsearchversion = 101
    cc_filesearchstarted = 102
    cc_filesearchstartedversion = 103
    cc_filebeingsearched = 104
    cc_addproject = 105
    cc_updateproject = 106
    cc_finishedreadproject = 107
    cc_FileByFileProject = 108
    cc_VersionProject = 109
    cc_StartingProcessing = 110
End Enum

''' <summary>
''' What the checking window does by itself when a check ends: the values of the stored setting
''' AfterCheckingForProblemsAction.
''' </summary>
Public Enum ConvertMode As Integer
    ShowProblems = 0
    ConvertIfNoCriticalOrHigh = 1
    ConvertIfNoCritical = 2
    NeverConvert = 3
End Enum

''' <summary>
''' How the conversion results window lays out its VB and C# editors (the stored setting
''' CodeLayout). Standard is the side-by-side (vertical) layout; LeftOnly and RightOnly are the
''' one-editor layouts.
''' </summary>
Public Enum ViewMode As Integer
    Standard = 0
    Vertical = 0
    Horizontal = 1
    VerticalLeft = 2
    VerticalRight = 3
    LeftEditorOnly = 4
    LeftOnly = 4
    RightEditorOnly = 5
    RightOnly = 5
    Problems = 6
End Enum

''' <summary>
''' The events of a conversion run as the converting window names them; each is the converter's
''' ConversionEventType of the same meaning (the event byte of message 23488). The converter's
''' compiler errors are what the window counts as the target's errors. Those the converter never
''' raises lie above 100.
''' </summary>
Public Enum ConversionEvent As Integer
    ProjectFileStatusChanged = ModCommon.ConversionEventType.StatusMessage
    ProjectFilesStarting = ModCommon.ConversionEventType.ConversionStarting
    ProjectFilesComplete = ModCommon.ConversionEventType.FileConverted
    ProjectFileComplete = ModCommon.ConversionEventType.CompilerErrorFound
    MsgBoxEncountered = ModCommon.ConversionEventType.ConversionNote
    UserInputEncountered = ModCommon.ConversionEventType.TrialLimitExceeded
    ConversionProgress = ModCommon.ConversionEventType.ConversionProgress
    FoundKeyErrorCount = ModCommon.ConversionEventType.ConversionComplete
    FinalizationComplete = 101
    ApplicationException = 102
    ProjectFilesProgressChanged = 103
    ' The same events as the window converting a group of projects names them (the project id
    ' travels with each message); those above 100 are raised by that window itself.
    cnSetTitlebarText = ModCommon.ConversionEventType.CheckBegin
    cnShowInfo = ModCommon.ConversionEventType.StatusMessage
    cnProgress = ModCommon.ConversionEventType.ConversionNote
    cnError = ModCommon.ConversionEventType.ConversionStarting
    cnProjectProgress = ModCommon.ConversionEventType.ConversionProgress
    cnStarted = ModCommon.ConversionEventType.CompilerErrorFound
    cnSaved = ModCommon.ConversionEventType.TrialLimitExceeded
    cnFinished = ModCommon.ConversionEventType.ConversionComplete
    cnGetProjectHandle = 104
    cnTotalProgress = 105
    cnSetTitlebarText2 = 106
    cnStarting = 107
    cnBusy = 108
    cnClosed = 109
    cnAskConvertForm = 110
    cnAskShapeAddInForm = 111
    cnAskMappingForm = 112
    cnAskApplication = 113
    cnUpgrade = 114
    cnGetWarnings = 115
    cnPurge = 116
    cnReplaceAddInProgramIdWithAddInController = 117
    AddRunTimeException = 118
    cnSetOutputFilename = 119
    cnActionF5 = 120
    cnActionF17 = 121
    cnActionF8 = 122
    cnActionShiftF8 = 123
    cnActionCtrlF9 = 124
End Enum

''' <summary>
''' What the converting window does by itself when a conversion ends: the values of the stored
''' setting AfterConvertingAction (Automatic: close and show the results).
''' </summary>
Public Enum ConfigWriter As Integer
    None = 0
    Automatic = 1
End Enum
