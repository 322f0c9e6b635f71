''' <summary>
''' A VB project being converted: the project row of the database (by id), what its .vbproj says
''' (files, root namespace, startup object, options, imports, references), the definitions
''' collected while its files are parsed, and the conversion of the whole project.
''' </summary>
Public Class VBProjectFile
    Inherits VBConverterObject

    ''' <summary>
    ''' Progress and results of the check and the conversion; the worker forwards every event to
    ''' the window that started it.
    ''' </summary>
    Public Event ConversionEvent(ByVal eventType As ConversionEventType, ByVal obj1 As Object, ByVal obj2 As Object, ByVal msg As String)

    Public Id As Integer
    ''' <summary>Full path of the .vbproj file.</summary>
    Public FileName As String = ""
    Public RootNamespace As String = ""
    ''' <summary>Startup object as the project names it; Nothing when it names none.</summary>
    Public StartupObject As String
    Public OutputType As String = ""
    Public TargetFrameworkVersion As String = ""
    Public OptionExplicit As Boolean = True
    Public OptionStrict As Boolean = False
    Public OptionInfer As Boolean = False
    Public VisualStudioVersion As VisualStudioVersions = VisualStudioVersions.VisualStudio2017
    Public IsCompactFramework As Boolean = False
    Public IsWpfProject As Boolean = False
    ''' <summary>Set once a static Main has been written for the startup class.</summary>
    Public MainCreated As Boolean = False
    ''' <summary>Set by the worker when it converts projects one after another for one window.</summary>
    Public MultiProjectConversion As Boolean = False
    ''' <summary>Writes the line cross-reference files after the conversion; the worker joins it.</summary>
    Public CrossReferenceFileThread As Threading.Thread
    ''' <summary>Folder of the converted project, ending with a directory separator.</summary>
    Public TargetDirectory As String = ""
    Public TargetProjectName As String = ""
    ''' <summary>File name (without folder) of the C# project file.</summary>
    Public TargetFileName As String = ""

    Private m_ProjectFileFound As Boolean = False
    Private m_ProjectFileValid As Boolean = False
    Private m_ProjectXml As Xml.XmlDocument
    Private m_VbFiles As Hashtable
    Private m_VbFileKeys As ArrayList
    Private m_OtherFiles As ArrayList
    Private m_ImportDefinitions As Hashtable
    Private m_References As AssemblyReferenceCollection
    Private m_Identifiers As IdentifierIndexedCollection
    Private m_Namespaces As NamespaceIndexedCollection
    Private m_LocalVariableDeclarationLines As LogicalLineCollection
    Private m_ClassNameTokens As Hashtable
    Private m_Compiler As VBCompiler
    Private m_Parsed As Boolean = False
    Private m_PreviousStatusId As Integer = 0
    Private m_NbrProjectProblems As Integer = 0
    Private m_TrialLimitExceeded As Boolean = False

    Private Const VB_PROJECT_TYPE_GUID As String = "F184B08F-C81C-45F6-A57F-5ABD9991F28F"
    Private Const WPF_PROJECT_TYPE_GUID As String = "60DC8134-EBA5-43B8-BCC9-BB4BC16C2548"

#Region "Construction"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The project registered in the database under projectId. With load, its .vbproj is read
    ''' and a VBFile made (and registered) for each of its VB files.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, ByVal load As Boolean)
        MyBase.New()
        Id = projectId
        ModMain.CurrentProject = Me
        ' Exit lines register themselves in this list while files are parsed; it holds this
        ' project's lines only.
        ModMain.ExitAndContinueLines = New LogicalLineCollection
        If load Then LoadFromDatabase()
    End Sub

    Private Sub LoadFromDatabase()
        Try
            Dim row As DataRow = GetProjectRow(Id)
            If row Is Nothing Then Return
            FileName = FieldText(row, "Name")
            TargetDirectory = FieldText(row, "TargetDirectory")
            TargetProjectName = FieldText(row, "TargetProjectName")
            TargetFileName = FieldText(row, "TargetFileName")
            If Not IsDBNull(row("ProjectStatusId")) Then m_PreviousStatusId = CInt(row("ProjectStatusId"))
            Dim vsVersion As String = FieldText(row, "VSVersion")
            ReadProjectFile()
            If vsVersion <> "" Then
                Dim v As VisualStudioVersions
                If VersionFromString(vsVersion, v) Then VisualStudioVersion = v
            End If
            SetTargetDefaults()
            UpdateProjectTarget(Id, TargetDirectory, TargetProjectName, TargetFileName, VersionToString(VisualStudioVersion))
            LoadFiles()
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
    End Sub

    Private Shared Function FieldText(ByVal row As DataRow, ByVal column As String) As String
        If Not row.Table.Columns.Contains(column) Then Return ""
        If IsDBNull(row(column)) Then Return ""
        Return CStr(row(column))
    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Folder of the .vbproj, ending with a directory separator.
    ''' </summary>
    Public ReadOnly Property Directory() As String
        Get
            If FileName Is Nothing OrElse FileName = "" Then Return ""
            Dim d As String = Path.GetDirectoryName(Path.GetFullPath(VBFileObject.LocalPath(FileName)))
            If Not d.EndsWith(Path.DirectorySeparatorChar) Then d &= Path.DirectorySeparatorChar
            Return d
        End Get
    End Property

    Public ReadOnly Property NameWithoutDirectory() As String
        Get
            Return Path.GetFileName(VBFileObject.LocalPath(FileName))
        End Get
    End Property

    ''' <summary>
    ''' The VB files of the project keyed by their path as the project lists it, in upper case
    ''' (e.g. "MY PROJECT\APPLICATIONEVENTS.VB").
    ''' </summary>
    Public Property VbFiles() As Hashtable
        Get
            If m_VbFiles Is Nothing Then m_VbFiles = New Hashtable
            Return m_VbFiles
        End Get
        Set(ByVal value As Hashtable)
            m_VbFiles = value
        End Set
    End Property

    ''' <summary>
    ''' Project-level imports: namespace name to namespace name.
    ''' </summary>
    Public Property ImportDefinitions() As Hashtable
        Get
            If m_ImportDefinitions Is Nothing Then m_ImportDefinitions = New Hashtable
            Return m_ImportDefinitions
        End Get
        Set(ByVal value As Hashtable)
            m_ImportDefinitions = value
        End Set
    End Property

    Public Property References() As AssemblyReferenceCollection
        Get
            If m_References Is Nothing Then m_References = New AssemblyReferenceCollection
            Return m_References
        End Get
        Set(ByVal value As AssemblyReferenceCollection)
            m_References = value
        End Set
    End Property

    Public Property Identifiers() As IdentifierIndexedCollection
        Get
            If m_Identifiers Is Nothing Then m_Identifiers = New IdentifierIndexedCollection
            Return m_Identifiers
        End Get
        Set(ByVal value As IdentifierIndexedCollection)
            m_Identifiers = value
        End Set
    End Property

    Public Property Namespaces() As NamespaceIndexedCollection
        Get
            If m_Namespaces Is Nothing Then m_Namespaces = New NamespaceIndexedCollection
            Return m_Namespaces
        End Get
        Set(ByVal value As NamespaceIndexedCollection)
            m_Namespaces = value
        End Set
    End Property

    Public Property LocalVariableDeclarationLines() As LogicalLineCollection
        Get
            If m_LocalVariableDeclarationLines Is Nothing Then m_LocalVariableDeclarationLines = New LogicalLineCollection
            Return m_LocalVariableDeclarationLines
        End Get
        Set(ByVal value As LogicalLineCollection)
            m_LocalVariableDeclarationLines = value
        End Set
    End Property

    Public ReadOnly Property Compiler() As VBCompiler
        Get
            If m_Compiler Is Nothing Then m_Compiler = New VBCompiler(Me)
            Return m_Compiler
        End Get
    End Property

    Public Function IsNotVS2003() As Boolean
        Return VisualStudioVersion <> VisualStudioVersions.VisualStudio2003
    End Function

    Public Overridable Function IsVBScriptProject() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' True for an application whose startup object is a class: VB starts such a form by itself,
    ''' C# needs a static Main written into the startup class.
    ''' </summary>
    Public Function ShouldCreateMain() As Boolean
        If StartupObject Is Nothing OrElse StartupObject = "" Then Return False
        If StartupObject.ToUpper() = "SUB MAIN" Then Return False
        Dim ot As String = OutputType.ToUpper()
        Return ot = "WINEXE" OrElse ot = "EXE"
    End Function

#End Region

#Region "Definitions collected while parsing"

    ''' <summary>
    ''' Registers the name token of a class declaration; a partial class has one per declaration.
    ''' </summary>
    Public Sub AddClassNameToken(ByVal t As Token)
        If t Is Nothing Then Return
        If m_ClassNameTokens Is Nothing Then m_ClassNameTokens = New Hashtable
        Dim key As String = t.Value.ToUpper()
        Dim tc As TokenCollection = CType(m_ClassNameTokens(key), TokenCollection)
        If tc Is Nothing Then
            tc = New TokenCollection
            m_ClassNameTokens.Add(key, tc)
        End If
        tc.Add(t)
    End Sub

    ''' <summary>
    ''' Every registered class name token with the same name as t, ignoring case (t included).
    ''' </summary>
    Public Function ClassNameTokensMatching(ByVal t As Token) As TokenCollection
        If t Is Nothing OrElse m_ClassNameTokens Is Nothing Then Return New TokenCollection
        Dim tc As TokenCollection = CType(m_ClassNameTokens(t.Value.ToUpper()), TokenCollection)
        If tc Is Nothing Then Return New TokenCollection
        Return tc
    End Function

#End Region

#Region "Events"

    Public Sub RaiseConversionEvent(ByVal eventType As ConversionEventType, ByVal obj1 As Object, ByVal obj2 As Object, ByVal msg As String)
        Try
            RaiseEvent ConversionEvent(eventType, obj1, obj2, msg)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub StatusMessage(ByVal msg As String)
        RaiseConversionEvent(ConversionEventType.StatusMessage, Nothing, Nothing, msg)
    End Sub

#End Region

#Region "Reading the project file"

    ''' <summary>
    ''' Reads the .vbproj: VS2002/2003 files (VisualStudioProject root) and MSBuild files of
    ''' VS2005 and later.
    ''' </summary>
    Private Sub ReadProjectFile()
        m_VbFileKeys = New ArrayList
        m_OtherFiles = New ArrayList
        Dim localFile As String = VBFileObject.LocalPath(FileName)
        If localFile Is Nothing OrElse localFile = "" OrElse Not File.Exists(localFile) Then Return
        m_ProjectFileFound = True
        Try
            m_ProjectXml = New Xml.XmlDocument
            m_ProjectXml.Load(localFile)
        Catch ex As Exception
            m_ProjectXml = Nothing
            Return
        End Try
        Dim root As XmlElement = m_ProjectXml.DocumentElement
        If root Is Nothing Then Return
        If root.LocalName = "VisualStudioProject" Then
            ReadVS2003ProjectFile(root)
            m_ProjectFileValid = True
        ElseIf root.LocalName = "Project" Then
            ReadMSBuildProjectFile(root)
            m_ProjectFileValid = True
        End If
    End Sub

    Private Sub ReadVS2003ProjectFile(ByVal root As XmlElement)
        VisualStudioVersion = VisualStudioVersions.VisualStudio2003
        Dim vb As XmlElement = FirstChild(root, "VisualBasic")
        If vb Is Nothing Then Return
        Dim settings As XmlElement = FirstChild(FirstChild(vb, "Build"), "Settings")
        If settings IsNot Nothing Then
            RootNamespace = settings.GetAttribute("RootNamespace")
            StartupObject = settings.GetAttribute("StartupObject")
            OutputType = settings.GetAttribute("OutputType")
            If settings.HasAttribute("OptionExplicit") Then OptionExplicit = settings.GetAttribute("OptionExplicit").ToUpper() = "ON"
            If settings.HasAttribute("OptionStrict") Then OptionStrict = settings.GetAttribute("OptionStrict").ToUpper() = "ON"
            If settings.GetAttribute("PlatformFamilyName") <> "" Then IsCompactFramework = True
        End If
        Dim refs As XmlElement = FirstChild(FirstChild(vb, "Build"), "References")
        If refs IsNot Nothing Then
            For Each r As XmlElement In refs.GetElementsByTagName("Reference")
                Dim ar As New AssemblyReference
                ar.Name = r.GetAttribute("Name")
                ar.AssemblyName = r.GetAttribute("AssemblyName")
                If ar.AssemblyName = "" Then ar.AssemblyName = ar.Name
                Dim hint As String = r.GetAttribute("HintPath")
                If hint <> "" Then ar.FileName = CombinePath(Directory, hint)
                ar.Project = Me
                ' Project-to-project references carry a Project attribute and no assembly.
                If ar.Name <> "" Then References.Add(ar)
            Next
        End If
        Dim importsElement As XmlElement = FirstChild(FirstChild(vb, "Build"), "Imports")
        If importsElement IsNot Nothing Then
            For Each i As XmlElement In importsElement.GetElementsByTagName("Import")
                AddProjectImport(i.GetAttribute("Namespace"))
            Next
        End If
        Dim include As XmlElement = FirstChild(FirstChild(vb, "Files"), "Include")
        If include IsNot Nothing Then
            For Each f As XmlElement In include.GetElementsByTagName("File")
                Dim relPath As String = f.GetAttribute("RelPath")
                If f.GetAttribute("BuildAction").ToUpper() = "COMPILE" AndAlso relPath.ToUpper() Like "*.VB" Then
                    m_VbFileKeys.Add(relPath)
                ElseIf relPath <> "" Then
                    m_OtherFiles.Add(relPath)
                End If
            Next
        End If
    End Sub

    Private Sub ReadMSBuildProjectFile(ByVal root As XmlElement)
        Dim toolsVersion As String = root.GetAttribute("ToolsVersion")
        Dim productVersion As String = ""
        For Each pg As XmlElement In ChildElements(root, "PropertyGroup")
            ' Only unconditioned groups and the first configuration group describe the project.
            For Each p As XmlElement In pg.ChildNodes.OfType(Of XmlElement)()
                Dim v As String = p.InnerText.Trim()
                Select Case p.LocalName
                    Case "RootNamespace" : If RootNamespace = "" Then RootNamespace = v
                    Case "StartupObject" : If StartupObject Is Nothing OrElse StartupObject = "" Then StartupObject = v
                    Case "OutputType" : If OutputType = "" Then OutputType = v
                    Case "OptionExplicit" : OptionExplicit = v.ToUpper() = "ON"
                    Case "OptionStrict" : OptionStrict = v.ToUpper() = "ON"
                    Case "OptionInfer" : OptionInfer = v.ToUpper() = "ON"
                    Case "TargetFrameworkVersion" : If TargetFrameworkVersion = "" Then TargetFrameworkVersion = v
                    Case "ProductVersion" : productVersion = v
                    Case "PlatformFamilyName" : If v <> "" Then IsCompactFramework = True
                    Case "ProjectTypeGuids" : If v.ToUpper().Contains(WPF_PROJECT_TYPE_GUID) Then IsWpfProject = True
                End Select
            Next
        Next
        VisualStudioVersion = VersionFromProjectFile(toolsVersion, productVersion, TargetFrameworkVersion)
        For Each ig As XmlElement In ChildElements(root, "ItemGroup")
            For Each item As XmlElement In ig.ChildNodes.OfType(Of XmlElement)()
                Dim inc As String = item.GetAttribute("Include")
                Select Case item.LocalName
                    Case "Reference"
                        Dim ar As New AssemblyReference
                        ar.Name = inc
                        ' "System.Data, Version=2.0.0.0, ..." names the assembly before the comma.
                        ar.AssemblyName = inc.Split(","c)(0).Trim()
                        Dim hint As XmlElement = FirstChild(item, "HintPath")
                        If hint IsNot Nothing Then ar.FileName = CombinePath(Directory, hint.InnerText.Trim())
                        ar.Project = Me
                        References.Add(ar)
                    Case "Import"
                        AddProjectImport(inc)
                    Case "Compile"
                        If inc.ToUpper() Like "*.VB" Then m_VbFileKeys.Add(inc) Else m_OtherFiles.Add(inc)
                    Case "EmbeddedResource", "Content", "None", "Page", "Resource", "ApplicationDefinition"
                        If inc <> "" Then m_OtherFiles.Add(inc)
                End Select
            Next
        Next
        If StartupObject = "" Then StartupObject = Nothing
    End Sub

    Private Sub AddProjectImport(ByVal ns As String)
        If ns Is Nothing Then Return
        ns = ns.Trim()
        If ns = "" OrElse ImportDefinitions.ContainsKey(ns) Then Return
        ImportDefinitions.Add(ns, ns)
    End Sub

    Private Shared Function FirstChild(ByVal e As XmlElement, ByVal name As String) As XmlElement
        If e Is Nothing Then Return Nothing
        For Each c As XmlElement In e.ChildNodes.OfType(Of XmlElement)()
            If c.LocalName = name Then Return c
        Next
        Return Nothing
    End Function

    Private Shared Function ChildElements(ByVal e As XmlElement, ByVal name As String) As List(Of XmlElement)
        Dim l As New List(Of XmlElement)
        For Each c As XmlElement In e.ChildNodes.OfType(Of XmlElement)()
            If c.LocalName = name Then l.Add(c)
        Next
        Return l
    End Function

    ''' <summary>
    ''' MSBuild files: ToolsVersion 12.0/14.0/15.0 give 2013/2015/2017, 4.0 gives 2010, or 2012 when
    ''' the framework is 4.5 or later, and 3.5 (or ProductVersion 9.0) 2008; otherwise ProductVersion
    ''' 8.0 is 2005.
    ''' </summary>
    Private Shared Function VersionFromProjectFile(ByVal toolsVersion As String, ByVal productVersion As String, ByVal framework As String) As VisualStudioVersions
        Select Case toolsVersion
            Case "15.0" : Return VisualStudioVersions.VisualStudio2017
            Case "14.0" : Return VisualStudioVersions.VisualStudio2015
            Case "12.0" : Return VisualStudioVersions.VisualStudio2013
        End Select
        If toolsVersion = "4.0" Then
            If framework.StartsWith("v4.5") OrElse framework.StartsWith("v4.6") OrElse framework.StartsWith("v4.7") Then Return VisualStudioVersions.VisualStudio2012
            Return VisualStudioVersions.VisualStudio2010
        End If
        If productVersion.StartsWith("9.") OrElse toolsVersion = "3.5" Then Return VisualStudioVersions.VisualStudio2008
        If productVersion.StartsWith("8.") Then Return VisualStudioVersions.VisualStudio2005
        If toolsVersion = "" AndAlso productVersion = "" Then Return VisualStudioVersions.VisualStudio2017
        Return VisualStudioVersions.VisualStudio2005
    End Function

    ''' <summary>
    ''' "2003" ... "2017" (the Project.VSVersion text) to the version; False for other text.
    ''' </summary>
    Public Shared Function VersionFromString(ByVal s As String, ByRef v As VisualStudioVersions) As Boolean
        Select Case s.Trim()
            Case "2003" : v = VisualStudioVersions.VisualStudio2003
            Case "2005" : v = VisualStudioVersions.VisualStudio2005
            Case "2008" : v = VisualStudioVersions.VisualStudio2008
            Case "2010" : v = VisualStudioVersions.VisualStudio2010
            Case "2012" : v = VisualStudioVersions.VisualStudio2012
            Case "2013" : v = VisualStudioVersions.VisualStudio2013
            Case "2015" : v = VisualStudioVersions.VisualStudio2015
            Case "2017" : v = VisualStudioVersions.VisualStudio2017
            Case Else : Return False
        End Select
        Return True
    End Function

    Public Shared Function VersionToString(ByVal v As VisualStudioVersions) As String
        Return v.ToString().Replace("VisualStudio", "")
    End Function

    ''' <summary>
    ''' A path relative to the project folder (backslashes as the project writes them) as a full
    ''' path of this system.
    ''' </summary>
    Private Shared Function CombinePath(ByVal folder As String, ByVal relativePath As String) As String
        Return Path.GetFullPath(Path.Combine(folder, VBFileObject.LocalPath(relativePath)))
    End Function

    ''' <summary>
    ''' Target folder "CS" in the project folder, C# project named after the VB one, unless the
    ''' project row already names them.
    ''' </summary>
    Private Sub SetTargetDefaults()
        If TargetDirectory = "" AndAlso Directory <> "" Then TargetDirectory = Directory & TargetLanguageDirectory & Path.DirectorySeparatorChar
        If TargetDirectory <> "" AndAlso Not TargetDirectory.EndsWith(Path.DirectorySeparatorChar) AndAlso Not TargetDirectory.EndsWith("\") Then TargetDirectory &= Path.DirectorySeparatorChar
        If TargetProjectName = "" Then TargetProjectName = Path.GetFileNameWithoutExtension(VBFileObject.LocalPath(FileName)) & TargetLanguageProjectSuffix
        If TargetFileName = "" Then TargetFileName = TargetProjectName & "." & TargetLanguageFileExtension & "proj"
    End Sub

    ''' <summary>
    ''' Makes a VBFile for each VB file of the project. Files outside the project folder are linked
    ''' files; their path stays as the project gives it, read relative to the project folder.
    ''' </summary>
    Private Sub LoadFiles()
        VbFiles = New Hashtable
        If m_VbFileKeys Is Nothing Then Return
        Dim savedDirectory As String = Environment.CurrentDirectory
        Try
            If Directory <> "" AndAlso IO.Directory.Exists(Directory) Then Environment.CurrentDirectory = Directory
            For Each key As String In m_VbFileKeys
                If VbFiles.ContainsKey(key.ToUpper()) Then Continue For
                Dim isLinked As Boolean = key.StartsWith("..") OrElse Path.IsPathRooted(VBFileObject.LocalPath(key))
                Dim name As String = If(isLinked, key, CombinePath(Directory, key))
                Dim f As New VBFile(name, Me)
                f.IsLinkedFile = isLinked
                f.OptionInfer = OptionInfer
                If f.Id <> 0 AndAlso Id <> 0 Then InsertOrFindProjectFile(Id, f.Id)
                VbFiles.Add(key.ToUpper(), f)
            Next
        Finally
            Environment.CurrentDirectory = savedDirectory
        End Try
    End Sub

    ''' <summary>
    ''' The project's VB files in the order the project lists them.
    ''' </summary>
    Public Function FilesInOrder() As ArrayList
        Dim files As New ArrayList
        If m_VbFileKeys IsNot Nothing Then
            For Each key As String In m_VbFileKeys
                Dim f As VBFile = CType(VbFiles(key.ToUpper()), VBFile)
                If f IsNot Nothing AndAlso Not files.Contains(f) Then files.Add(f)
            Next
        End If
        For Each f As VBFile In VbFiles.Values
            If Not files.Contains(f) Then files.Add(f)
        Next
        Return files
    End Function

    Public Function NbrVBLines() As Integer
        Dim n As Integer = 0
        For Each f As VBFile In VbFiles.Values
            n += f.LinesCount()
        Next
        Return n
    End Function

#End Region

#Region "Check and conversion"

    Public Sub PopulateKeywordCache()
        Try
            References.PopulateKeywordCache(Me)
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parses every file and records the problems of the VB code (project-level ones first) that
    ''' the conversion cannot handle well. Earlier results of the project are removed first.
    ''' </summary>
    Public Sub FindVBCodeProblems()
        RaiseConversionEvent(ConversionEventType.CheckBegin, Id, Nothing, NameWithoutDirectory)
        Try
            If Id <> 0 Then DeleteProjectConversionResults(Id)
            m_NbrProjectProblems = 0
            If Not m_ProjectFileFound Then
                InsertProjectProblemOf(ProblemTypes.Project_File_Not_Found, FileName)
            ElseIf Not m_ProjectFileValid Then
                InsertProjectProblemOf(ProblemTypes.Invalid_Project_File, FileName)
            Else
                If VbFiles.Count = 0 Then InsertProjectProblemOf(ProblemTypes.No_VB_Files_in_Project, NameWithoutDirectory)
                If Not OptionStrict Then InsertProjectProblemOf(ProblemTypes.Project_Option_Strict_Off, NameWithoutDirectory)
                If Not OptionExplicit Then InsertProjectProblemOf(ProblemTypes.Project_Option_Explicit_Off, NameWithoutDirectory)
                For Each ar As AssemblyReference In References.Contents
                    If ar.ExternalAssembly Is Nothing Then InsertProjectProblemOf(ProblemTypes.Missing_Assembly, ar.Name)
                Next
            End If
            ParseFiles(True)
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
        RaiseConversionEvent(ConversionEventType.ProjectCheckFinished, Id, Nothing, NameWithoutDirectory)
        RaiseConversionEvent(ConversionEventType.CheckEnd, Id, Nothing, NameWithoutDirectory)
    End Sub

    Private Sub InsertProjectProblemOf(ByVal problemType As ProblemTypes, ByVal text As String)
        If Id = 0 Then Return
        InsertProjectProblem(Me, problemType, SubstituteLongDescription(problemType, text))
        m_NbrProjectProblems += 1
    End Sub

    ''' <summary>
    ''' Parses the files not yet parsed; with findProblems the problems of each file are recorded
    ''' as it is parsed.
    ''' </summary>
    Private Sub ParseFiles(ByVal findProblems As Boolean)
        If m_Parsed Then Return
        For Each f As VBFile In FilesInOrder()
            Try
                RaiseConversionEvent(ConversionEventType.FileCheckStarted, f.FileNameWithoutDirectory(), f.LinesCount(), "")
                f.Parse()
                If findProblems AndAlso f.ShouldGenerateProblemsForFile() Then f.InsertVBCodeProblems()
            Catch ex As Exception
                HandleException(Me, ex)
            End Try
        Next
        m_Parsed = True
    End Sub

    ''' <summary>
    ''' Converts the project: every VB file into its C# file in TargetDirectory, the C# project
    ''' file, the other files of the project copied, then the C# compiled and fixed. A trial copy
    ''' refuses a project of more lines than the trial allows and marks it so.
    ''' </summary>
    Public Overridable Sub DoConversion()
        Dim savedDirectory As String = Environment.CurrentDirectory
        Try
            ' Linked files are named relative to the project folder.
            If Directory <> "" AndAlso IO.Directory.Exists(Directory) Then Environment.CurrentDirectory = Directory
            If IsTrialVersion AndAlso NbrVBLines() > TrialLines Then
                m_TrialLimitExceeded = True
                If Id <> 0 Then UpdateProjectStatus(Id, ProjectStatus.Trial_Limit_Exceeded)
                RaiseConversionEvent(ConversionEventType.TrialLimitExceeded, NbrVBLines(), TrialLines, NameWithoutDirectory)
                Return
            End If
            MainCreated = False
            ParseFiles(False)
            Dim files As ArrayList = FilesInOrder()
            RaiseConversionEvent(ConversionEventType.ConversionStarting, files.Count, Nothing, NameWithoutDirectory)
            ResolveIdentifiers(files)
            If TargetDirectory <> "" Then IO.Directory.CreateDirectory(VBFileObject.LocalPath(TargetDirectory))
            Dim n As Integer = 0
            For Each f As VBFile In files
                Try
                    StatusMessage("Converting File: " & f.FileNameWithoutDirectory())
                    f.ConvertToTargetLanguageComplete()
                    FormatTargetLines(f)
                    f.RewriteTargetLines()
                    RaiseConversionEvent(ConversionEventType.FileConverted, f.FileNameWithoutDirectory(), f.NbrTargetLines(), "")
                Catch ex As Exception
                    HandleException(Me, ex)
                End Try
                n += 1
                ' Writing the files is the first half of the work, compiling and fixing the second.
                RaiseConversionEvent(ConversionEventType.ConversionProgress, 0.5 * n / files.Count, Nothing, "")
            Next
            ConvertProjectFile()
            CopyOtherFiles()
            StatusMessage("Compiling")
            Compiler.CompileAndFix()
            RaiseConversionEvent(ConversionEventType.ConversionProgress, 1.0, Nothing, "")
            CrossReferenceFileThread = New Threading.Thread(AddressOf CreateLineCrossReferenceFiles)
            CrossReferenceFileThread.Start()
        Catch ex As Exception
            HandleException(Me, ex)
        Finally
            Environment.CurrentDirectory = savedDirectory
        End Try
    End Sub

    ''' <summary>
    ''' Indents the file's C# lines and places its braces as the formatting settings say.
    ''' </summary>
    Protected Shared Sub FormatTargetLines(ByVal f As VBFile)
        ' One target line per C# line, so that each gets its own indentation.
        f.TargetLines.SeparateLines()
        Dim lines As ArrayList = f.TargetLines.Contents
        FormatCSharpLines(lines)
        f.TargetLines.Contents = lines
        f.TargetLines.SetPrevNext()
    End Sub

    ''' <summary>
    ''' Resolves what parsing left open: superclasses first (members are looked up through them),
    ''' then every identifier reference, then the passes that need resolved names.
    ''' </summary>
    Protected Sub ResolveIdentifiers(ByVal files As ArrayList)
        StatusMessage("Resolving identifiers")
        For Each f As VBFile In files
            For Each cl As ClassLine In f.ClassLines.Contents
                Try
                    cl.ResolveSuperclass()
                Catch ex As Exception
                    HandleException(Me, ex)
                End Try
            Next
        Next
        For Each f As VBFile In files
            For Each t As IdentifierReferenceToken In f.IdentifierReferenceTokens().Contents
                Try
                    t.ResolveIdentifier(True)
                Catch ex As Exception
                    HandleException(Me, ex)
                End Try
            Next
        Next
        ' Static locals become fields named after their routine; their references follow.
        For Each f As VBFile In files
            For Each l As LogicalLine In f.AllLogicalLines.Contents
                Try
                    If l.IsVariableDeclarationLine AndAlso CType(l, VariableDeclarationLine).IsStatic() AndAlso l.ContainingRoutineLine() IsNot Nothing Then
                        CType(l, VariableDeclarationLine).RenameForStatic()
                    End If
                Catch ex As Exception
                    HandleException(Me, ex)
                End Try
            Next
        Next
        For Each f As VBFile In files
            Try
                f.SetGenerateReturnVariable()
                f.MarkDeadCode()
            Catch ex As Exception
                HandleException(Me, ex)
            End Try
        Next
        For Each l As ExitAggregrateLine In ModMain.ExitAndContinueLines.Contents
            Try
                l.GenerateLabelIfNecessary()
            Catch ex As Exception
                HandleException(Me, ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Copies the project's files that are not converted (resources, content) into the target
    ''' folder, "My Project" becoming "Properties".
    ''' </summary>
    Private Sub CopyOtherFiles()
        If m_OtherFiles Is Nothing OrElse TargetDirectory = "" Then Return
        For Each inc As String In m_OtherFiles
            Try
                If inc.StartsWith("..") OrElse Path.IsPathRooted(VBFileObject.LocalPath(inc)) Then Continue For
                Dim source As String = CombinePath(Directory, inc)
                If Not File.Exists(source) Then Continue For
                Dim target As String = Path.Combine(VBFileObject.LocalPath(TargetDirectory), VBFileObject.LocalPath(TargetItemPath(inc)))
                CreateDirectoryIfNeeded(target)
                File.Copy(source, target, True)
            Catch ex As Exception
                HandleException(Me, ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Path of a project item in the C# project: ".vb" becomes ".cs" and, after VS2003, the
    ''' "My Project" folder becomes "Properties".
    ''' </summary>
    Private Function TargetItemPath(ByVal include As String) As String
        Dim p As String = include
        If IsNotVS2003() AndAlso p.ToUpper().StartsWith("MY PROJECT\") Then p = "Properties\" & p.Substring(11)
        If p.ToUpper() Like "*.VB" Then p = p.Substring(0, p.Length - 3) & "." & TargetLanguageFileExtension
        Return p
    End Function

    ''' <summary>
    ''' Writes the C# project file into the target folder: the VB project file with its VB
    ''' compile items, language settings and build targets replaced by their C# counterparts.
    ''' References added while fixing errors are included.
    ''' </summary>
    Public Sub ConvertProjectFile()
        Try
            If m_ProjectXml Is Nothing OrElse TargetDirectory = "" Then Return
            Dim doc As Xml.XmlDocument = CType(m_ProjectXml.Clone(), XmlDocument)
            Dim root As XmlElement = doc.DocumentElement
            If root.LocalName = "VisualStudioProject" Then
                ConvertVS2003ProjectFile(doc, root)
            Else
                ConvertMSBuildProjectFile(doc, root)
            End If
            Dim target As String = Path.Combine(VBFileObject.LocalPath(TargetDirectory), TargetFileName)
            CreateDirectoryIfNeeded(target)
            doc.Save(target)
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
    End Sub

    Private Sub ConvertVS2003ProjectFile(ByVal doc As Xml.XmlDocument, ByVal root As XmlElement)
        Dim vb As XmlElement = FirstChild(root, "VisualBasic")
        If vb Is Nothing Then Return
        Dim cs As XmlElement = doc.CreateElement(TargetLanguageNameInProjectFile)
        For Each a As XmlAttribute In vb.Attributes
            cs.SetAttribute(a.Name, a.Value)
        Next
        For Each c As XmlNode In vb.ChildNodes.Cast(Of XmlNode)().ToList()
            cs.AppendChild(c)
        Next
        root.ReplaceChild(cs, vb)
        Dim importsElement As XmlElement = FirstChild(FirstChild(cs, "Build"), "Imports")
        If importsElement IsNot Nothing Then importsElement.ParentNode.RemoveChild(importsElement)
        Dim settings As XmlElement = FirstChild(FirstChild(cs, "Build"), "Settings")
        If settings IsNot Nothing Then
            For Each a As String In New String() {"OptionCompare", "OptionExplicit", "OptionStrict"}
                settings.RemoveAttribute(a)
            Next
        End If
        Dim refs As XmlElement = FirstChild(FirstChild(cs, "Build"), "References")
        If refs IsNot Nothing Then
            For Each ar As AssemblyReference In References.Contents
                If ar.ManuallyAdded Then
                    Dim r As XmlElement = doc.CreateElement("Reference")
                    r.SetAttribute("Name", ar.Name)
                    r.SetAttribute("AssemblyName", ar.AssemblyName)
                    refs.AppendChild(r)
                End If
            Next
        End If
        For Each f As XmlElement In doc.GetElementsByTagName("File")
            Dim relPath As String = f.GetAttribute("RelPath")
            If relPath.ToUpper() Like "*.VB" Then f.SetAttribute("RelPath", TargetItemPath(relPath))
        Next
    End Sub

    Private Sub ConvertMSBuildProjectFile(ByVal doc As Xml.XmlDocument, ByVal root As XmlElement)
        Dim ns As String = root.NamespaceURI
        For Each pg As XmlElement In ChildElements(root, "PropertyGroup")
            For Each p As XmlElement In pg.ChildNodes.OfType(Of XmlElement)().ToList()
                Select Case p.LocalName
                    Case "OptionExplicit", "OptionStrict", "OptionCompare", "OptionInfer", "MyType", "NoWarn", "WarningsAsErrors", "DefineDebug", "DefineTrace"
                        pg.RemoveChild(p)
                    Case "ProjectTypeGuids"
                        p.InnerText = p.InnerText.ToUpper().Replace(VB_PROJECT_TYPE_GUID, TARGET_PROJECT_TYPE_GUID)
                    Case "StartupObject"
                        ' "Sub Main" has no C# counterpart; C# finds Main by itself.
                        If p.InnerText.Trim().ToUpper() = "SUB MAIN" Then pg.RemoveChild(p)
                    Case "DocumentationFile"
                        p.InnerText = Path.ChangeExtension(p.InnerText, ".xml")
                End Select
            Next
        Next
        Dim vbRuntimeReferenced As Boolean = False
        Dim referenceGroup As XmlElement = Nothing
        For Each ig As XmlElement In ChildElements(root, "ItemGroup")
            For Each item As XmlElement In ig.ChildNodes.OfType(Of XmlElement)().ToList()
                Select Case item.LocalName
                    Case "Import"
                        ig.RemoveChild(item)
                    Case "Reference"
                        referenceGroup = ig
                        If item.GetAttribute("Include").Split(","c)(0).Trim().ToUpper() = "MICROSOFT.VISUALBASIC" Then vbRuntimeReferenced = True
                    Case "Compile", "EmbeddedResource", "None", "Content", "Page", "Resource"
                        item.SetAttribute("Include", TargetItemPath(item.GetAttribute("Include")))
                        For Each d As XmlElement In item.ChildNodes.OfType(Of XmlElement)()
                            If d.LocalName = "DependentUpon" OrElse d.LocalName = "LastGenOutput" Then d.InnerText = TargetItemPath(Path.GetFileName(d.InnerText))
                        Next
                End Select
            Next
            If Not ig.HasChildNodes Then root.RemoveChild(ig)
        Next
        If referenceGroup IsNot Nothing Then
            ' Converted code calls the VB runtime (Strings, Interaction, ...).
            If Not vbRuntimeReferenced Then AddReferenceItem(doc, referenceGroup, ns, "Microsoft.VisualBasic")
            For Each ar As AssemblyReference In References.Contents
                If ar.ManuallyAdded Then AddReferenceItem(doc, referenceGroup, ns, ar.AssemblyName)
            Next
        End If
        For Each imp As XmlElement In ChildElements(root, "Import")
            Dim p As String = imp.GetAttribute("Project")
            imp.SetAttribute("Project", p.Replace("Microsoft.VisualBasic.targets", "Microsoft.CSharp.targets"))
        Next
    End Sub

    Private Shared Sub AddReferenceItem(ByVal doc As Xml.XmlDocument, ByVal group As XmlElement, ByVal ns As String, ByVal name As String)
        Dim r As XmlElement = doc.CreateElement("Reference", ns)
        r.SetAttribute("Include", name)
        group.AppendChild(r)
    End Sub

    Private Sub CreateLineCrossReferenceFiles()
        For Each f As VBFile In VbFiles.Values
            Try
                f.CreateLineCrossReferenceFile()
            Catch ex As Exception
                HandleException(ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes the results of the conversion to the project row and each file row: lines of VB
    ''' and C#, C# lines in error, notes, problems, errors, accuracy, elapsed time and the last
    ''' compile pass; the project is marked converted (or converted again).
    ''' </summary>
    Public Sub UpdateProjectConversionStats(ByVal elapsedSeconds As Double)
        ' A project refused for the trial limit keeps that status and gets no results.
        If m_TrialLimitExceeded Then Return
        Try
            Dim vbLines, csLines, csLinesInError, notes, problems, errors As Integer
            For Each f As VBFile In VbFiles.Values
                Dim fvb As Integer = f.LinesCount()
                Dim fcs As Integer = f.NbrTargetLines()
                Dim ferr As Integer = f.NbrTargetLinesInError()
                Dim fnotes As Integer = f.NbrNotes()
                Dim fproblems As Integer = f.NbrProblems()
                Dim ferrors As Integer = f.NbrCompilerErrors()
                If f.Id <> 0 Then UpdateFileConversionStats(f.Id, fvb, fcs, ferr, fnotes, fproblems, ferrors, f.PctAccurate())
                vbLines += fvb
                csLines += fcs
                csLinesInError += ferr
                notes += fnotes
                problems += fproblems
                errors += ferrors
            Next
            problems += m_NbrProjectProblems
            Dim pctAccurate As Double = 0.0
            If csLines > 0 Then pctAccurate = (csLines - csLinesInError) / csLines
            ModDatabase.UpdateProjectConversionStats(Id, vbLines, csLines, csLinesInError, notes, problems, errors, pctAccurate, elapsedSeconds, Compiler.PassNbr)
            If m_PreviousStatusId = ProjectStatus.Conversion_Finished OrElse m_PreviousStatusId = ProjectStatus.Re_Conversion_Finished Then
                UpdateProjectStatus(Id, ProjectStatus.Re_Conversion_Finished)
            Else
                UpdateProjectStatus(Id, ProjectStatus.Conversion_Finished)
            End If
        Catch ex As Exception
            HandleException(Me, ex)
        End Try
        RaiseConversionEvent(ConversionEventType.ConversionComplete, Id, Nothing, NameWithoutDirectory)
    End Sub

#End Region

End Class
