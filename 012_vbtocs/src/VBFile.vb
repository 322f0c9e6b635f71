' Holds one VB source file as it is parsed and converted to C#. The constructor registers the file
' in the database and can rewrite its raw text. Parse splits label, compound and If-Then-Else
' lines, then ParseLines builds PhysicalLine objects and links each first logical line to its
' enclosing module, function and Select. ConvertToTargetLanguage turns the logical lines into
' TargetLines, adding using directives, an optional namespace wrapper, a generated Main and On
' Error try/catch pieces; WriteTargetLinesTo and RewriteTargetLines then write them out. Parse
' must run before conversion, and conversion before TargetLine lookups or
' CreateLineCrossReferenceFile.
Option Explicit On

Imports System.IO
Imports System.Text

''' <summary>
''' The source text is read from m_Lines, one string per physical line; every derived collection
''' below comes from that text.
''' </summary>
Public Class VBFile
    Inherits VBFileObject

    ''' <summary>
    ''' Appended to by ParseLines in file order; CreateLineCrossReferenceFile walks it to count VB
    ''' physical lines.
    ''' </summary>
    Private m_PhysicalLines As PhysicalLineCollection
    ''' <summary>
    ''' Holds top-level logical lines only; GetAllLogicalLines flattens them into the full list that
    ''' most queries in this class use.
    ''' </summary>
    Private m_LogicalLines As LogicalLineCollection
    Private m_ProjectFile As VBProjectFile

    'These collections will contain all of the elements having an Identifier
    'The backing variable "m_Identifiers" will contain that collection once it is initialized
    Private m_Identifiers As IdentifierIndexedCollection

    'These collections contain all of the Imports.
    Private m_ImportDefinitions As ImportDefinitionCollection

    'The TargetLanguageCollection will contain these objects
    'The backing variable "m_TargetLines" will contain that collection once it is initialized
    Private m_AllImportDefinitions As ArrayList
    ''' <summary>
    ''' ConvertToTargetLanguage replaces this collection on every run, so output from an earlier run
    ''' is never carried over.
    ''' </summary>
    Private m_TargetLines As TargetLineCollection

    'The following variables are set to true when the translation is such that this file
    'will need to import a namespace
    Public NeedsInteropServices As Boolean = False
    ''' <summary>
    ''' Like the other Needs flags, this is read only inside ConvertToTargetLanguage, so it must be
    ''' set before conversion to add its using line.
    ''' </summary>
    Public NeedsCompilerServices As Boolean = False
    Public NeedsThreading As Boolean = False
    Public NeedsWindowsForms As Boolean = False
    ''' <summary>
    ''' NbrTargetLinesInError counts runs of errors that share a line number in this collection.
    ''' </summary>
    Private m_CompilerErrors As CompilerErrorCollection

    ''' <summary>
    ''' Holds project-level imports rejected by IsInvalidNamespace; AllActiveImportDefinitions drops
    ''' these names, comparing case-insensitively.
    ''' </summary>
    Private m_DeletedImportNames As ArrayList

    'Get next line to parse
    Private CurrentPhysicalLine As PhysicalLine

    'This keeps track of the original line number as lines are merged, separated, etc.
    Private m_OriginalLineNbr As Hashtable

    'Keep track of the line for an Option Strict statement
    Public OptionStrictLine As OptionStrictLine
    ''' <summary>
    ''' InsertVBCodeProblems reports a problem when either line is present and switched off while
    ''' the project requires the option.
    ''' </summary>
    Public OptionExplicitLine As OptionExplicitLine

    'This object contains the line text and other info for resolving undeclared variables, etc.
    Private m_ResolutionErrors As ArrayList
    ''' <summary>
    ''' Used as the file key in the count queries, the cross-reference file name and the
    ''' ConversionNote update, which is skipped while Id is 0.
    ''' </summary>
    Public Id As Integer   'Set when the record is inserted or when it is found after it is inserted
    'When it is TRUE, this file defines a linked file.
    Public IsLinkedFile As Boolean

    ''' <summary>
    ''' Cache for TargetLine(lineNbr), with one entry per output text line; both WriteTargetLinesTo
    ''' overloads set it to Nothing so the next lookup rebuilds it.
    ''' </summary>
    Private _TargetLinesByLineNbr As ArrayList
    Public HasLabelLines As Boolean = False
    Public HasOnErrorLines As Boolean = False

    Public HasMsgBoxCalls As Boolean = False
    ''' <summary>
    ''' ConvertToTargetLanguage emits these lines first, before any using directive.
    ''' </summary>
    Public ConditionalConstantLines As New LogicalLineCollection
    Public ClassLines As New LogicalLineCollection
    Public RoutineLineAbstractLines As New LogicalLineCollection
    Public SelectLines As New LogicalLineCollection
    Public ForEachLines As New LogicalLineCollection
    Public SubLines As New LogicalLineCollection
    Public InterfaceLines As New LogicalLineCollection
    Public CatchLines As New LogicalLineCollection

    Public GeneratedFromWebFile As Boolean   'True when the file is in the Web project folder and generated from an ascx file.
    ''' <summary>
    ''' SaveLineContinuation fills it and LineContinuationsFor reads it when ParseLines builds each
    ''' PhysicalLine.
    ''' </summary>
    Public LineContinuations As New Hashtable  'Lists the each physical line and each line continuation at line nbr keys and col nbr values

    ''' <summary>
    ''' Project-level imports equal to one of these names, ignoring case, are written as
    ''' commented-out using lines. Entries such as System.Console and System.DateTime name types
    ''' rather than namespaces, and a C# using directive takes a namespace.
    ''' </summary>
    Private nonNamespaces As String() = {"System.Console", "System.DateTime", "System.Enum", "System.Drawing.Color", _
     "System.TimeSpan", "Infragistics.Win.UltraWinGrid.UltraGridAction"}
    ''' <summary>
    ''' No project is set here, so the first read of Project creates and stores an empty
    ''' VBProjectFile.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The project is stored before SyncDatabase because TargetFileName reads Project.Directory; in
    ''' the reverse order the Project getter would create an empty project. String replacements are
    ''' applied to the raw lines before any parsing.
    ''' </summary>
    Public Sub New(ByVal fileName As String, ByVal project As VBProjectFile)
        MyBase.New(fileName, True, False)
        Me.m_ProjectFile = project
        SyncDatabase()
        If ApplicationSettings.HasVBStringReplacements() Then
            DoVBStringReplacements(m_Lines)
        End If
    End Sub

    ''' <summary>
    ''' When an override returns True, ConvertToTargetLanguage leaves out the using lines for
    ''' InteropServices, CompilerServices, Threading, Windows.Forms and the root namespace.
    ''' </summary>
    Overridable Function IsMllVBFile() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Like the other collection properties in this class, the getter creates an empty collection
    ''' on first read so callers never get Nothing. Assigning Nothing makes the next read start from
    ''' a new, empty collection.
    ''' </summary>
    Public Property ResolutionErrors() As ArrayList
        Get
            If m_ResolutionErrors Is Nothing Then
                m_ResolutionErrors = New ArrayList
            End If
            Return m_ResolutionErrors
        End Get
        Set(ByVal value As ArrayList)
            m_ResolutionErrors = value
        End Set
    End Property

    ''' <summary>
    ''' Parse assigns Nothing here, so each parse starts with an empty map.
    ''' CreateLineCrossReferenceFile reads it with 1-based physical line counts as keys.
    ''' </summary>
    Public Property OriginalLineNbr() As Hashtable
        Get
            If m_OriginalLineNbr Is Nothing Then
                m_OriginalLineNbr = New Hashtable
            End If
            Return m_OriginalLineNbr
        End Get
        Set(ByVal value As Hashtable)
            m_OriginalLineNbr = value
        End Set
    End Property

    Public Property DeletedImportNames() As ArrayList
        Get
            If m_DeletedImportNames Is Nothing Then
                m_DeletedImportNames = New ArrayList
            End If
            Return m_DeletedImportNames
        End Get
        Set(ByVal value As ArrayList)
            m_DeletedImportNames = value
        End Set
    End Property

    Public Property CompilerErrors() As CompilerErrorCollection
        Get
            If m_CompilerErrors Is Nothing Then
                m_CompilerErrors = New CompilerErrorCollection
            End If
            Return m_CompilerErrors
        End Get
        Set(ByVal value As CompilerErrorCollection)
            m_CompilerErrors = value
        End Set
    End Property

    Public Property TargetLines() As TargetLineCollection
        Get
            If m_TargetLines Is Nothing Then
                m_TargetLines = New TargetLineCollection
            End If
            Return m_TargetLines
        End Get
        Set(ByVal value As TargetLineCollection)
            m_TargetLines = value
        End Set
    End Property

    ''' <summary>
    ''' Built once, from file-level import keys followed by project-level import keys. A name
    ''' present at both levels appears twice. Imports added after the first read are left out until
    ''' the property is set to Nothing.
    ''' </summary>
    Public Property AllImportDefinitions() As ArrayList
        Get
            If m_AllImportDefinitions Is Nothing Then
                m_AllImportDefinitions = New ArrayList
                For Each importDef As ImportDefinition In ImportDefinitions.Contents
                    m_AllImportDefinitions.Add(importDef.Key)
                Next
                For Each projectLevelImport As String In Project.ImportDefinitions.Keys
                    m_AllImportDefinitions.Add(projectLevelImport)
                Next
            End If
            Return m_AllImportDefinitions
        End Get
        Set(ByVal value As ArrayList)
            m_AllImportDefinitions = value
        End Set
    End Property

    ''' <summary>
    ''' A missing project is replaced by a new empty VBProjectFile, which is stored, so later reads
    ''' return that same object.
    ''' </summary>
    Public Property Project() As VBProjectFile
        Get
            If m_ProjectFile Is Nothing Then
                m_ProjectFile = New VBProjectFile
            End If
            Return m_ProjectFile
        End Get
        Set(ByVal value As VBProjectFile)
            m_ProjectFile = value
        End Set
    End Property

    Public Property PhysicalLines() As PhysicalLineCollection
        Get
            If m_PhysicalLines Is Nothing Then
                m_PhysicalLines = New PhysicalLineCollection
            End If
            Return m_PhysicalLines
        End Get
        Set(ByVal value As PhysicalLineCollection)
            m_PhysicalLines = value
        End Set
    End Property

    Public Property LogicalLines() As LogicalLineCollection
        Get
            If m_LogicalLines Is Nothing Then
                m_LogicalLines = New LogicalLineCollection
            End If
            Return m_LogicalLines
        End Get
        Set(ByVal value As LogicalLineCollection)
            m_LogicalLines = value
        End Set
    End Property

    Public Property Identifiers() As IdentifierIndexedCollection
        Get
            If m_Identifiers Is Nothing Then
                m_Identifiers = New IdentifierIndexedCollection
            End If
            Return m_Identifiers
        End Get
        Set(ByVal value As IdentifierIndexedCollection)
            m_Identifiers = value
        End Set
    End Property

    Public Property ImportDefinitions() As ImportDefinitionCollection
        Get
            If m_ImportDefinitions Is Nothing Then
                m_ImportDefinitions = New ImportDefinitionCollection
            End If
            Return m_ImportDefinitions
        End Get
        Set(ByVal value As ImportDefinitionCollection)
            m_ImportDefinitions = value
        End Set
    End Property

    ''' <summary>
    ''' InsertOrFindFile returns the database record id, whether the record is new or already
    ''' existed.
    ''' </summary>
    Private Sub SyncDatabase()
        Id = InsertOrFindFile(Directory, FileNameWithoutDirectory(), TargetFileName())
    End Sub

    ''' <summary>
    ''' The splitters run in a fixed order on the raw text: labels first, then compound lines with
    ''' SplitIfThen off, then If-Then-Else lines. ParseLines runs only after all three. It returns
    ''' quietly when there is no text. Exceptions go to HandleException, so callers get no failure
    ''' signal.
    ''' </summary>
    Public Sub Parse()
        Try
            OriginalLineNbr = Nothing
            If ApplicationSettings.LogDiagnostics Then
                WriteDiagnosticLine("File", "Parse", FileName)
            End If
            If m_Lines Is Nothing Then Return
            Dim labelSplitter As New LabelLineSplitter(Me)
            labelSplitter.SplitLines()
            Dim compoundSplitter As New CompoundLineSplitter(Me)
            compoundSplitter.SplitIfThen = False
            compoundSplitter.SplitLines()
            Dim elseSplitter As New IfThenElseSplitter(Me)
            elseSplitter.SplitLines()
            ParseLines()
            ' Done after ParseLines because it needs the complete flattened list of logical lines.
            For Each ll As LogicalLine In AllLogicalLines.Contents
                ll.MarkFirstTokensAfterContinuation()
            Next
        Catch ex As Exception
            HandleException(Project, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Numbers physical lines from 1 and passes each its continuation columns and a flag that is
    ''' True only for the last line. Only the first logical line of each physical line gets context.
    ''' Module, function and Select context is assigned before the line's own kind is checked, so a
    ''' Module line gets the previous module (usually Nothing) while an End Module line still gets
    ''' its module.
    ''' </summary>
    Public Sub ParseLines()
        Dim lineNbr As Integer = 0
        Dim currentModuleLine As ModuleLine = Nothing
        Dim currentFunctionLine As AggregateLogicalLine = Nothing
        Dim currentSelectLine As SelectLine = Nothing
        ' Keeps Select nesting. In Select A, Select B, End Select, Case, the End Select pops B and
        ' Peek makes A current again, so that Case is linked to A.
        Dim selectStack As New Stack
        ' Set by Function lines and RoutineLineAbstract lines, but not by Property Get lines, so
        ' declarations inside a Property Get are not collected.
        Dim inRoutine As Boolean = False
        Dim proj As VBProjectFile = Project
        For Each lineText As String In m_Lines
            lineNbr += 1
            CurrentPhysicalLine = New PhysicalLine(lineText, lineNbr, Me, LineContinuationsFor(lineNbr), LinesCount() = lineNbr)
            CurrentPhysicalLine.Parse(True)
            PhysicalLines.Add(CurrentPhysicalLine)
            If CurrentPhysicalLine.LogicalLines.ContentsCount() > 0 Then
                Dim l = CurrentPhysicalLine.LogicalLines(0)
                l.ContainingModuleLine = currentModuleLine
                l.ContainingFunctionOrPropertyGetLine = currentFunctionLine
                If l.IsCaseLine Then
                    CType(l, CaseLine).ContainingSelectLine = currentSelectLine
                ElseIf l.IsModuleLine Then
                    currentModuleLine = CType(l, ModuleLine)
                ElseIf l.IsEndModuleLine Then
                    currentModuleLine = Nothing
                ElseIf l.IsFunctionLine Then
                    currentFunctionLine = CType(l, AggregateLogicalLine)
                    inRoutine = True
                ElseIf l.IsPropertyGetLine Then
                    currentFunctionLine = CType(l, AggregateLogicalLine)
                ElseIf l.IsEndFunctionLine Then
                    currentFunctionLine = Nothing
                    inRoutine = False
                ElseIf l.IsEndGetLine Then
                    currentFunctionLine = Nothing
                ElseIf l.IsSelectLine Then
                    currentSelectLine = CType(l, SelectLine)
                    selectStack.Push(currentSelectLine)
                ElseIf l.IsEndSelectLine Then
                    If selectStack.Count > 0 Then selectStack.Pop()
                    currentSelectLine = Nothing
                    If selectStack.Count > 0 Then currentSelectLine = CType(selectStack.Peek, SelectLine)
                ElseIf l.IsRoutineLineAbstract Then
                    inRoutine = True
                ElseIf l.IsEndRoutineLineAbstract Then
                    inRoutine = False
                ElseIf l.IsVariableDeclarationLine Then
                    ' Only declarations inside a routine are recorded as local variables at
                    ' project level; declarations at module or class level are skipped.
                    If inRoutine AndAlso proj IsNot Nothing Then
                        proj.LocalVariableDeclarationLines.Add(l)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the NextTargetLine links from First, so it depends on SetPrevNext having run, as
    ''' ConvertToTargetLanguage does. The caller keeps the writer and must close it. Nothing is
    ''' written when sw is Nothing.
    ''' </summary>
    Public Sub WriteTargetLinesTo(ByVal sw As StreamWriter)
        If sw IsNot Nothing AndAlso TargetLines IsNot Nothing Then
            Dim tl As BasicTargetLine = TargetLines.First()
            While tl IsNot Nothing
                sw.WriteLine(tl.Text)
                tl = tl.NextTargetLine
            End While
            _TargetLinesByLineNbr = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds a CRLF after every line, including the last. The target line cache is cleared here too.
    ''' </summary>
    Public Sub WriteTargetLinesTo(ByVal sb As StringBuilder)
        Dim tl As BasicTargetLine = TargetLines.First()
        While tl IsNot Nothing
            sb.Append(tl.Text & vbCrLf)
            tl = tl.NextTargetLine
        End While
        _TargetLinesByLineNbr = Nothing
    End Sub

    ''' <summary>
    ''' Filters the flattened line list and builds a new collection on every call.
    ''' </summary>
    Public Function FunctionLines() As LogicalLineCollection
        Dim flc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsFunctionLine Then flc.Add(ll)
        Next
        Return flc
    End Function

    Public Function PropertyGetLines() As LogicalLineCollection
        Dim pglc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsPropertyGetLine Then pglc.Add(ll)
        Next
        Return pglc
    End Function

    ''' <summary>
    ''' Rebuilt from scratch on every read, so loops should take one copy instead of reading the
    ''' property each time.
    ''' </summary>
    Public ReadOnly Property AllLogicalLines() As LogicalLineCollection
        Get
            Return GetAllLogicalLines()
        End Get
    End Property

    Public Overloads Function AllModuleLines() As LogicalLineCollection
        Dim lc = New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsModuleLine Then lc.Add(ll)
        Next
        Return lc
    End Function

    ''' <summary>
    ''' Each top-level line adds the collection from its own AllLogicalLines, so nested lines are
    ''' included in document order.
    ''' </summary>
    Private Function GetAllLogicalLines() As LogicalLineCollection
        Dim allc As New LogicalLineCollection
        For Each ll As LogicalLine In LogicalLines.Contents
            allc.Add(ll.AllLogicalLines)
        Next
        Return allc
    End Function

    ''' <summary>
    ''' Only aggregate lines add lines, each adding the With lines it reports.
    ''' </summary>
    Public Function AllWithLines() As LogicalLineCollection
        Dim awlc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsAggregateLogicalLine Then awlc.Add(CType(ll, AggregateLogicalLine).AllWithLines)
        Next
        Return awlc
    End Function
    Public Function AllEventLines() As LogicalLineCollection
        Dim alc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsAggregateLogicalLine Then alc.Add(CType(ll, AggregateLogicalLine).AllEventLines)
        Next
        Return alc
    End Function
    Public Function AllRoutineLineAbstractLines() As LogicalLineCollection
        Dim raclc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsRoutineLineAbstract Then raclc.Add(ll)
        Next
        Return raclc
    End Function

    Public Function AllAttributeLines() As LogicalLineCollection
        Dim attlc As New LogicalLineCollection
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsAttributeLine Then attlc.Add(ll)
        Next
        Return attlc
    End Function

    ''' <summary>
    ''' The default indexer: for the given token type, it gathers matching tokens from each logical
    ''' line through that line's own type indexer, in line order.
    ''' </summary>
    Default Public ReadOnly Property AllLogicalTokensOfType(ByVal [type] As System.Type) As TokenCollection
        Get
            Dim tc As New TokenCollection
            Dim t As Token
            For Each ll As LogicalLine In AllLogicalLines.Contents
                For Each t In ll([type]).Contents
                    tc.Add(t)
                Next
            Next
            Return tc
        End Get
    End Property

    ''' <summary>
    ''' The name is computed from FileName and the project directory and does not depend on
    ''' conversion state.
    ''' </summary>
    Public Function TargetFileName() As String
        Return TargetCSharpFileName(FileName, Project.Directory)
    End Function

    ''' <summary>
    ''' A linked path beginning with "." is resolved against the process's current directory. For a
    ''' non-linked file that does not exist, the bare file name is joined directly to
    ''' Project.Directory, so that directory is expected to end with a separator. Example: a missing
    ''' "..\obj\Foo.vb" becomes Project.Directory &amp; "Foo.vb".
    ''' </summary>
    Public Function CompleteVBFileName() As String
        Dim vbFileName As String
        If IsLinkedFile Then
            vbFileName = FileName
            If vbFileName.StartsWith(".") Then
                vbFileName = Path.GetFullPath(vbFileName)
            End If
        Else
            If Not File.Exists(FileName) Then
                '.vb files on the .NET project created in 2002 have bogus paths
                'containing a path to the .vb file from the \bin\ or \obj folders
                'Temporarily, set the vbFileName to the fileName.
                vbFileName = Project.Directory & Path.GetFileName(FileName)
            Else
                vbFileName = FileName
            End If
        End If
        Return vbFileName
    End Function

    ''' <summary>
    ''' Three cases. A linked file kept as linked goes under BuildLinkedFileTargetFolder with its
    ''' relative tail. A linked file being converted is placed flat in the project target directory.
    ''' Any other file uses the project target directory plus TargetFileName. The My Project to
    ''' Properties rename applies to every case.
    ''' </summary>
    Public Function CompleteTargetFileName() As String
        Dim tfn As String
        If IsLinkedFile AndAlso Not ApplicationSettings.ConvertLinkedFilesToNonLinked Then
            tfn = Me.FileName
            Dim targetLinkFile = FileName
            If tfn.StartsWith(".") Then
                tfn = Path.GetFullPath(tfn)
                ' Keeps the text after the last "..\". Example: "..\..\Shared\A.vb" splits into
                ' "", "", "Shared\A.vb", so targetLinkFile is "Shared\A.vb".
                Dim tokens = Split(FileName, "..\")
                targetLinkFile = tokens(UBound(tokens))
            End If
            Dim folder = Path.GetDirectoryName(tfn)
            If folder = "" Then folder = Project.Directory
            tfn = BuildLinkedFileTargetFolder(folder) & targetLinkFile
            ' The ".vb" check ignores case; only that final extension is replaced by
            ' TargetLanguageFileExtension.
            If Right(tfn, 3).ToUpper = ".VB" Then tfn = Microsoft.VisualBasic.Left(tfn, tfn.Length - 3) & "." & TargetLanguageFileExtension
        ElseIf IsLinkedFile Then
            tfn = Project.TargetDirectory & Path.GetFileName(TargetFileName)
        Else
            tfn = Project.TargetDirectory & TargetFileName()
        End If
        If Project.IsNotVS2003 Then
            ' Both backslash and forward-slash forms are replaced, matching the folder name
            ' exactly.
            tfn = Replace(Replace(tfn, "\My Project\", "\Properties\"), "/My Project/", "/Properties/")
        End If
        Return tfn
    End Function

    ''' <summary>
    ''' Reads the whole file, removes every occurrence of the attribute text, and rewrites the same
    ''' path. If NewStreamWriter returns Nothing, the file is left unchanged.
    ''' </summary>
    Private Sub FixGeneratedResourceFileForCF(ByVal csFileName As String)
        Try
            Dim sr As StreamReader = New StreamReader(csFileName)
            Dim contents As String = sr.ReadToEnd()
            sr.Close()
            contents = Replace(contents, "[global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]", "")
            Dim sw = NewStreamWriter(csFileName, Project)
            If sw IsNot Nothing Then
                sw.Write(contents)
                sw.Close()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Public Sub ConvertToTargetLanguageComplete()
        Dim fnwd As String = FileNameWithoutDirectory()
        Dim targetFile As String = CompleteTargetFileName()
        ' The directory is created and the writer opened before conversion. If the writer is
        ' Nothing, conversion still fills TargetLines but nothing is written.
        CreateDirectoryIfNeeded(targetFile)
        Dim sw = ModMain.NewStreamWriter(targetFile, Project)
        ConvertToTargetLanguage()
        If sw IsNot Nothing Then
            WriteTargetLinesTo(sw)
            sw.Close()
        End If
    End Sub

    ''' <summary>
    ''' Matches the whole name, ignoring case, so "system.console" matches but
    ''' "System.Console.Extra" does not.
    ''' </summary>
    Private Function IsInvalidNamespace(ByVal namespaceString As String) As Boolean
        For Each ns In nonNamespaces
            If ns.ToUpper = namespaceString.ToUpper Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' C# namespaces are case-sensitive, unlike VB. The replace itself is case-sensitive, so
    ''' "System.XML.Schema" becomes "System.Xml.Schema" while "system.xml" is left alone.
    ''' </summary>
    Private Function CorrectNamespace(ByVal name As String) As String
        name = name.Replace("System.XML", "System.Xml")
        Return name
    End Function
    ''' <summary>
    ''' Output order: conditional constants, project-level usings, file-level usings, usings
    ''' requested by flags, the root namespace using, one blank line, then each logical line with
    ''' its namespace, Main and On Error additions. Finally the lines are linked and classified.
    ''' </summary>
    Public Sub ConvertToTargetLanguage()
        Dim ll As LogicalLine, s As String

        'For each line, create a new TargetLineCollection object to hold its C# code

        Try
            If ApplicationSettings.LogDiagnostics Then
                WriteDiagnosticLine("File", "ConvertToTargetLanguage", FileName)
            End If
            ' Records the namespaces already emitted so each using is written once. Project
            ' imports are keyed by their C# names, file imports by their VB keys.
            Dim TargetNamespaceNames As New Hashtable

            TargetLines = New TargetLineCollection

            'Import the conditional constants
            For Each ll In ConditionalConstantLines.Contents
                TargetLines.Add(ll.ToTargetLanguage, ll)
            Next

            'Copy all of the class library imports defined at the project level
            'to each file that uses them.  Do not convert to C# namespaces here,
            'and do not create TargetLines for comments.
            'This has to be done before namespace lines are processed because the
            'namespace (for this file) will be inserted before the start of the first class or module.
            Dim NamespaceNeeded = False
            Dim note As String
            ' The header and footer comments surround the project-level block only for
            ' non-VBScript files that have a file name.
            If Not IsVBScriptFile() AndAlso FileName IsNot Nothing Then
                note = "// LorneRex Note: VB project level imports"

                TargetLines.Add(note)
            End If

            For Each projectLevelImport As String In Project.ImportDefinitions.Keys
                projectLevelImport = CorrectNamespace(projectLevelImport)

                ' Rejected names are recorded so RemoveUnnecessaryQualifiers never strips a
                ' qualifier based on them.
                If IsInvalidNamespace(projectLevelImport) Then
                    DeletedImportNames.Add(projectLevelImport)
                    TargetLines.Add("//using " & projectLevelImport & ";")
                    Continue For
                End If
                ' A token is built over an empty token collection only to resolve the name and get
                ' its C# form. The C# form is passed through CorrectNamespace again.
                Dim iti As New ImportTypeNameToken(New LogicalLineTokenCollection, 0, projectLevelImport, False, 0)
                iti.ResolveIdentifier(True)
                Dim cSharpNamespaceName = iti.ToTargetLanguage
                cSharpNamespaceName = CorrectNamespace(cSharpNamespaceName)
                If TargetNamespaceNames.ContainsKey(cSharpNamespaceName) Then Continue For
                TargetLines.Add("using " & cSharpNamespaceName & ";")
                ' Hashtable.Add throws on an existing key, so a C# name already listed is
                ' skipped above and its using line is written only once.
                TargetNamespaceNames.Add(cSharpNamespaceName, cSharpNamespaceName)
            Next

            If Not IsVBScriptFile() AndAlso FileName IsNot Nothing Then
                note = "// End of VB project level imports"
                TargetLines.Add(note)
                TargetLines.Add("")
            End If


            ' A plain file-level import is skipped when its key was already emitted or is also a
            ' project-level import. Aliased imports are always written. Example: "Imports
            ' System.Data", also imported at project level, is dropped, while "Imports D =
            ' System.Data" is kept.
            For Each importDef As ImportDefinition In Me.ImportDefinitions.Contents
                Dim cSharpNamespace = importDef.ToTargetLanguage
                If (TargetNamespaceNames.ContainsKey(importDef.Key) OrElse Project.ImportDefinitions.ContainsKey(importDef.Key)) AndAlso importDef.AliasName Is Nothing Then
                    Continue For
                End If
                TargetLines.Add(cSharpNamespace, importDef.Line)
                ' The check keeps Hashtable.Add from throwing when several aliased imports share a
                ' key.
                If Not TargetNamespaceNames.ContainsKey(importDef.Key) Then
                    TargetNamespaceNames.Add(importDef.Key, importDef.Key)
                End If
            Next

            ' Each flag adds its using at most once, and never when the namespace is already
            ' listed or IsMllVBFile is True.
            If Me.NeedsInteropServices AndAlso Not TargetNamespaceNames.ContainsKey("System.Runtime.InteropServices") AndAlso Not IsMllVBFile() Then
                TargetLines.Add("using System.Runtime.InteropServices;")
                TargetNamespaceNames.Add("System.Runtime.InteropServices", "System.Runtime.InteropServices")
            End If

            If Me.NeedsCompilerServices AndAlso Not TargetNamespaceNames.ContainsKey("Microsoft.VisualBasic.CompilerServices") AndAlso Not IsMllVBFile() Then
                TargetLines.Add("using Microsoft.VisualBasic.CompilerServices;")
                TargetNamespaceNames.Add("Microsoft.VisualBasic.CompilerServices", "Microsoft.VisualBasic.CompilerServices")
            End If

            If Me.NeedsThreading AndAlso Not TargetNamespaceNames.ContainsKey("System.Threading") AndAlso Not IsMllVBFile() Then
                TargetLines.Add("using System.Threading;")
                TargetNamespaceNames.Add("System.Threading", "System.Threading")
            End If

            If Me.NeedsWindowsForms AndAlso Not TargetNamespaceNames.ContainsKey("System.Windows.Forms") AndAlso Not IsMllVBFile() Then
                TargetLines.Add("using System.Windows.Forms;")
                TargetNamespaceNames.Add("System.Windows.Forms", "System.Windows.Forms")
            End If

            ' Root namespaces containing "$" are skipped. Both branches emit the same line, so the
            ' net rule is: a non-empty root namespace that is not yet listed, a file with at least
            ' one non-blank logical line, and IsMllVBFile False.
            If Project.RootNamespace IsNot Nothing AndAlso InStr(Project.RootNamespace, "$") = 0 Then
                If (Not NeedsNamespaceStatement() AndAlso Not TargetNamespaceNames.ContainsKey(Project.RootNamespace) AndAlso Project.RootNamespace <> "" AndAlso ContainsVBCode() AndAlso Not IsMllVBFile()) Then
                    TargetLines.Add("using " & Project.RootNamespace & ";")
                ElseIf (Not TargetNamespaceNames.ContainsKey(Project.RootNamespace) AndAlso Project.RootNamespace <> "" AndAlso ContainsVBCode() AndAlso Not IsMllVBFile()) Then
                    TargetLines.Add("using " & Project.RootNamespace & ";")
                End If
            End If
            'Insure only one blank line following the namespace lines
            If TargetNamespaceNames.Count > 0 Then TargetLines.Add("")

            ' Taken once because AllLogicalLines rebuilds the list on every read.
            Dim llc = AllLogicalLines
            Dim linesProcessed = 0.0
            Dim totalLines As Double = llc.ContentsCount
            Dim IsGlobalNamespace = ContainsGlobalNamespace()
            For Each ll In llc.Contents
                linesProcessed += 1
                ' Reports progress every 100 lines. With 250 lines, messages show 40% and 80%,
                ' rounded to whole percents.
                If linesProcessed Mod 100 = 0 Then
                    Project.StatusMessage("Converting File: " & FileNameWithoutDirectory() & " (" & FormatPercent(linesProcessed / totalLines, 0) & ")")
                End If
                ' The try opener is added before the first line of an On Error range, and the
                ' catch block after its last line, so the range's own text sits between them.
                Dim ONERRange = ll.StartOfOnErrorLineRange()
                If ONERRange IsNot Nothing Then ONERRange.AddStartOfTryBlockToTargetLines()

                If ll.ShouldConvertToTargetLanguage Then
                    ' The namespace opens at most once, before the first convertible line that
                    ' ShouldInsertNamespaceLineBefore accepts, and never when the file declares a
                    ' global namespace. The closing brace after the loop uses the same two
                    ' conditions.
                    If Not IsGlobalNamespace AndAlso Not NamespaceNeeded AndAlso ShouldInsertNamespaceLineBefore(ll) Then
                        TargetLines.Add("namespace " & Project.RootNamespace)
                        TargetLines.Add("{")
                        NamespaceNeeded = True
                    End If
                End If
                s = ll.ToTargetLanguageComplete
                ' Text for lines inside an inlined error handler is computed but not written.
                ' Blank results are dropped unless ShouldOutputCrLfAfter keeps them as empty
                ' lines.
                If Not ll.IsInInlinedErrorHandler Then
                    If s.Trim <> "" OrElse ShouldOutputCrLfAfter(ll, s) Then
                        TargetLines.Add(s, ll)
                    End If
                End If

                ' MainCreated limits this to one Main per project. It is generated only when the
                ' startup line is not an aggregate that already contains Sub Main. The cast below
                ' expects the startup line to be a NamedAggregrateLogicalLine.
                If Project.ShouldCreateMain AndAlso (Not Project.MainCreated) AndAlso ll.IsStartupObject Then
                    Project.MainCreated = True
                    If Not ll.IsAggregateLogicalLine OrElse Not CType(ll, AggregateLogicalLine).ContainsSubMain Then

                        ' STAThread is left out for compact framework projects; the rest of Main
                        ' is the same.
                        If Not Project.IsCompactFramework Then TargetLines.Add("[STAThread]", ll)
                        TargetLines.Add("static void Main()", ll)
                        TargetLines.Add("{", ll)
                        Dim name = CType(ll, NamedAggregrateLogicalLine).Name.Value
                        TargetLines.Add("System.Windows.Forms.Application.Run(new " & name & "());", ll)
                        TargetLines.Add("}", ll)
                    End If


                End If
                Dim OERRange = ll.EndOfOnErrorLineRange()
                If OERRange IsNot Nothing Then OERRange.AddCatchBlockToTargetLines()
            Next

            If Not IsGlobalNamespace AndAlso NamespaceNeeded Then TargetLines.Add("}")

            ' Linking must come before any write, because WriteTargetLinesTo walks these links. If
            ' an exception occurs earlier, TargetLines stays partly filled and unlinked.
            TargetLines.SetPrevNext()
            ClassifyTargetLines(TargetLines.Contents)

        Catch e As Exception
            HandleException(Project, e)
        End Try
    End Sub

    ''' <summary>
    ''' Any single global namespace declaration turns off the inserted namespace wrapper for the
    ''' whole file.
    ''' </summary>
    Private Function ContainsGlobalNamespace() As Boolean
        For Each ll As LogicalLine In AllLogicalLines.Contents
            If ll.IsNamespaceLine AndAlso CType(ll, NamespaceLine).IsGlobalNamespace Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns False for a file with no logical lines or only blank ones, which suppresses the root
    ''' namespace using.
    ''' </summary>
    Private Function ContainsVBCode() As Boolean
        For Each l As LogicalLine In AllLogicalLines.Contents
            If Not l.IsBlankLine Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Rules apply in order. Attribute, Imports and End Region lines never qualify, nor do files
    ''' with no root namespace, AssemblyInfo files or resource designer files. A following class,
    ''' structure, enum or declaration line qualifies even if the current line is a comment.
    ''' Otherwise, attributes ahead, region membership, blank lines and comment lines rule it out.
    ''' </summary>
    Private Function ShouldInsertNamespaceLineBefore(ByVal l As LogicalLine) As Boolean
        If l.IsStandAloneAttributeLine OrElse l.IsImportsLine OrElse l.IsEndRegionLine Then Return False
        Dim fn = FileNameWithoutDirectory().ToUpper
        If Project.RootNamespace = "" OrElse FileName.ToUpper = "..\ASSEMBLYINFO.VB" OrElse fn = "ASSEMBLYINFO.VB" _
                OrElse IsResourceDesignerFile(FileName) Then Return False
        Dim nsLine = l.NextSigificantLineForNamespaceInsert
        If nsLine IsNot Nothing Then
            ' Example: a comment line followed by a Class line returns True here, so the namespace
            ' opens above the comment instead of between it and the class.
            If (nsLine.IsClassLine OrElse nsLine.IsStructureLine OrElse nsLine.IsEnumLine OrElse nsLine.IsVariableConstantDeclarationLine) Then Return True
        End If
        If nsLine IsNot Nothing AndAlso nsLine.IsStandAloneAttributeLine Then Return False
        If l.IsRegionLine AndAlso CType(l, RegionLine).ContainsStandAloneAttributeLine Then Return False
        If l.ContainingRegionLine IsNot Nothing Then Return False
        If l.IsBlankLine OrElse l.IsCommentLine Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The file must exist and its name must end in ".designer.vb" in any case. It reads the whole
    ''' file on each call and looks for the exact text "Namespace My.Resources".
    ''' </summary>
    Private Function IsResourceDesignerFile(ByVal designerFileName As String) As Boolean
        If Not File.Exists(designerFileName) Then Return False
        If Not designerFileName.ToUpper Like "*.DESIGNER.VB" Then Return False
        If InStr(ReadFileToString(designerFileName), "Namespace My.Resources") > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Consulted only when a line's C# text is blank. It drops the empty line for unconverted
    ''' lines, for an empty Select that becomes If statements, and for blank lines just before a
    ''' Case or End Select of such a Select. Errors default to keeping the line.
    ''' </summary>
    Private Function ShouldOutputCrLfAfter(ByVal l As LogicalLine, ByVal cs As String) As Boolean
        Try
            If Not l.ShouldConvertToTargetLanguage Then Return False
            If cs = "" AndAlso l.IsSelectLine AndAlso CType(l, SelectLine).ChangeToIfStatements Then Return False
            If l.IsBlankLine AndAlso l.NextLogicalLine IsNot Nothing AndAlso l.NextLogicalLine.IsCaseLine Then
                Dim SL = CType(l.NextLogicalLine, CaseLine).ContainingSelectLine
                If SL IsNot Nothing AndAlso SL.ChangeToIfStatements Then Return False
            End If
            If l.IsBlankLine AndAlso l.NextLogicalLine IsNot Nothing AndAlso l.NextLogicalLine.IsEndSelectLine Then
                Dim SL = CType(CType(l.NextLogicalLine, EndSelectLine).StartingLine, SelectLine)
                If SL IsNot Nothing AndAlso SL.ChangeToIfStatements Then Return False
            End If
            Return True
        Catch ex As Exception
            HandleException(ex)
            Return True
        End Try

    End Function
    ''' <summary>
    ''' VB string comparison treats Nothing as "", so a missing root namespace also gives False.
    ''' </summary>
    Private Function NeedsNamespaceStatement() As Boolean
        If Project.RootNamespace <> "" Then
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Collects identifier reference tokens from every non-Nothing logical line, in document order.
    ''' </summary>
    Public Function IdentifierReferenceTokens() As TokenCollection
        Dim idrTokens As New TokenCollection
        For Each l As LogicalLine In AllLogicalLines.Contents
            If l IsNot Nothing Then
                Dim ts = l.IdentifierReferenceTokens.Contents
                For Each idr As IdentifierReferenceToken In ts
                    idrTokens.Add(idr)
                Next
            End If
        Next
        Return idrTokens
    End Function

    ''' <summary>
    ''' Option Explicit and Option Strict problems are reported only when the project requires the
    ''' option. Reference.vb is exempt from the Option Strict check by exact, case-sensitive name.
    ''' </summary>
    Public Overrides Sub InsertVBCodeProblems()
        MyBase.InsertVBCodeProblems()
        If Project.OptionExplicit AndAlso OptionExplicitLine IsNot Nothing AndAlso OptionExplicitLine.IsOff Then
            InsertLineProblem(OptionExplicitLine, ProblemTypes.File_Option_Explicit_Off)
        End If
        If Project.OptionStrict AndAlso OptionStrictLine IsNot Nothing AndAlso OptionStrictLine.IsOff AndAlso FileNameWithoutDirectory() <> "Reference.vb" Then
            InsertLineProblem(OptionStrictLine, ProblemTypes.File_Option_Strict_Off)
        End If

        ' A file counts as empty with no lines, or with a single zero-length line; a line of
        ' spaces is not empty.
        If Me.LinesCount = 0 OrElse (Me.LinesCount = 1 AndAlso MyBase.Item(0).Length = 0) Then
            InsertFileProblem(Me, ProblemTypes.Empty_File, SubstituteLongDescription(ProblemTypes.Empty_File, FileNameWithoutDirectory))
        End If

        For Each l As LogicalLine In AllLogicalLines.Contents
            If l IsNot Nothing Then l.InsertVBCodeProblems()
        Next
    End Sub


    Public Function NbrTargetLines() As Integer
        Return Me.TargetLines.ContentsCount
    End Function

    Public Function NbrTargetLinesInError() As Integer
        Try
            Dim nbr As Integer = 0, prevLine As Integer = -1

            For Each cse As CSharpCompilerError In CompilerErrors.Contents
                If cse.CompilerError.Line <> prevLine Then
                    nbr += 1
                    prevLine = cse.CompilerError.Line
                End If
            Next
            Return nbr
        Catch ex As Exception
            HandleException(Project, ex)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Each Exit or Return line that is not already dead marks the lines after it. Lines already
    ''' marked by an earlier Exit or Return start no new marking.
    ''' </summary>
    Public Sub MarkDeadCode()
        If ApplicationSettings.CommentOutDeadCode Then
            For Each l As LogicalLine In AllLogicalLines.Contents
                If l IsNot Nothing Then
                    If l.IsExitRoutineLine OrElse l.IsReturnLine Then
                        If Not l.IsDead Then l.MarkNextLinesAsDead()
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Example: 200 target lines with 10 error lines gives 0.95. No target lines, or an exception,
    ''' gives 0. VB's / operator gives a Double.
    ''' </summary>
    Public Function PctAccurate() As Double
        Try
            Dim targetLineCount As Integer = NbrTargetLines()
            Dim errorLineCount As Integer = NbrTargetLinesInError()
            If targetLineCount = 0 Then
                Return 0.0
            Else
                Return (targetLineCount - errorLineCount) / targetLineCount
            End If
        Catch ex As Exception
            HandleException(ex)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Like the two counts below, this is a database query keyed by project Id and file Id.
    ''' </summary>
    Public Function NbrCompilerErrors() As Integer
        Return GetNbrCompilerErrorsForFile(Project.Id, Id)
    End Function
    Public Function NbrNotes() As Integer
        Return GetNbrNotesForFile(Project.Id, Id)
    End Function
    Public Function NbrProblems() As Integer
        Return GetNbrProblemsForFile(Project.Id, Id)
    End Function
    ''' <summary>
    ''' Only IOException is retried. The first four failures each wait 500 ms; the fifth is reported
    ''' and ends the routine without writing, so there are at most five attempts. Other exceptions
    ''' reach the caller.
    ''' </summary>
    Public Sub CreateLineCrossReferenceFile()
        Dim sw As StreamWriter
        Dim nbrRetries = 0
        'For some strange reason, we occasionally get a file open errror here.  Retry 5 times at half second intervals.
        While True
            Try
                sw = New StreamWriter(LineCrossReferenceFileName(Me.Id))
            Catch ex As IO.IOException
                nbrRetries += 1
                If nbrRetries < 5 Then
                    System.Threading.Thread.Sleep(500)
                    Continue While
                Else
                    HandleException(ex)
                    Exit Sub
                End If

            End Try
            Exit While
        End While

        ' Counts physical lines from 1. A count missing from OriginalLineNbr reads as Nothing,
        ' which CInt turns into 0.
        Dim origVbLineNbr = 0
        Dim lineContinuationOffset = 0
        For Each ll As PhysicalLine In PhysicalLines.Contents
            'This routine needs to be enhanced to handle the case when a resulting C# physical line
            '(which contains multiple C# logical lines) is longer than the VB physical (and C#) line.
            origVbLineNbr += 1
            Dim vbLineNbr = CInt(OriginalLineNbr(origVbLineNbr))
            For Each l As LogicalLine In ll.LogicalLines.Contents
                WriteCrossReferenceLine(sw, l, vbLineNbr, lineContinuationOffset)
            Next
        Next
        sw.Flush()
        sw.Close()
        sw = Nothing
    End Sub
    ''' <summary>
    ''' Writes "vbLine,csLine" pairs. For a line with continuations, the C# text is split on CRLF
    ''' and the pieces map to the VB lines ending at origVbLineNbr. Example: origVbLineNbr 12, three
    ''' pieces, LineNumber 40, offset 0 writes 10,40 then 11,41 then 12,42, and the offset becomes 2
    ''' for later lines.
    ''' </summary>
    Private Sub WriteCrossReferenceLine(ByVal sw As StreamWriter, ByVal l As LogicalLine, ByVal origVbLineNbr As Integer, ByRef lineContinuationOffset As Integer)

        Try
            For Each tl As TargetLine In l.TargetLines.Contents
                Dim vbLineNbr = origVbLineNbr
                If (l IsNot Nothing) AndAlso l.HasLineContinuation Then
                    'When I include line continuations in every C# line (instead of mirroring the VB line continuations)
                    'The statement following must be modified to write the correct line number.
                    'In the meantime, we continue to mirror the VB lines.
                    Dim ts = Split(tl.Text, vbCrLf)
                    For j As Integer = 0 To UBound(ts)
                        Dim i As Integer = origVbLineNbr - UBound(ts) + j
                        sw.WriteLine(i & "," & tl.LineNumber + j + lineContinuationOffset)
                        UpdateCSharpLineNbrInNotes(l, i, tl.LineNumber + j + lineContinuationOffset)
                    Next
                    lineContinuationOffset += UBound(ts)
                Else
                    sw.WriteLine(origVbLineNbr & "," & CStr(tl.LineNumber + lineContinuationOffset))
                    UpdateCSharpLineNbrInNotes(l, origVbLineNbr, tl.LineNumber + lineContinuationOffset)
                End If

            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Only On Error GoTo label lines that cannot be converted get their notes moved to the C#
    ''' line, and only when both file and project have database ids.
    ''' </summary>
    Private Sub UpdateCSharpLineNbrInNotes(ByVal l As LogicalLine, ByVal vbLineNbr As Integer, ByVal csharpLineNbr As Integer)
        If l.IsOnErrorGotoLabelLine AndAlso Not CType(l, OnErrorGotoLabelLine).CanConvertToTargetLanguage AndAlso Me.Id <> 0 AndAlso Project IsNot Nothing AndAlso Project.Id <> 0 Then
            ExecSql("update ConversionNote set LineNbr=" & csharpLineNbr & " where VBLineNbr=" & vbLineNbr & " and fileid=" & Id & " and projectid=" & Project.Id)
        End If
    End Sub

    ''' <summary>
    ''' Any file whose name ends in ".designer.vb", ignoring case, is excluded from problem
    ''' generation.
    ''' </summary>
    Public Function ShouldGenerateProblemsForFile() As Boolean
        Dim fn = FileNameWithoutDirectory().ToUpper
        If fn Like "*.DESIGNER.VB" OrElse fn = "SETTINGS.DESIGNER.VB" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' lineNbr is 1-based, and 0 returns Nothing. The cache has one slot per CRLF-separated piece.
    ''' Example: lines A (one piece) and B (two pieces) fill slots A, B, B, so 3 returns B and any
    ''' number above 3 returns the last slot, B.
    ''' </summary>
    Public Function TargetLine(ByVal lineNbr As Integer) As TargetLine
        Try
            If lineNbr = 0 Then Return Nothing
            If Me._TargetLinesByLineNbr Is Nothing Then
                Me._TargetLinesByLineNbr = New ArrayList
                For Each tl As TargetLine In TargetLines.Contents
                    Dim ts = Split(tl.Text, vbCrLf)
                    For Each t In ts
                        Me._TargetLinesByLineNbr.Add(tl)
                    Next

                Next
            End If
            Try
                If lineNbr > _TargetLinesByLineNbr.Count Then
                    If _TargetLinesByLineNbr.Count > 0 Then
                        Return CType(_TargetLinesByLineNbr.Item(_TargetLinesByLineNbr.Count - 1), TargetLine)
                    Else
                        Return Nothing
                    End If
                End If

            Catch ex As Exception

            End Try
            ' A negative lineNbr makes Item throw; the outer handler reports it and returns
            ' Nothing.
            Return CType(Me._TargetLinesByLineNbr.Item(lineNbr - 1), TargetLine)
        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rewrites MySettings references in every target line's text, in the order shown. The file
    ''' must be rewritten afterwards, for example with RewriteTargetLines, for the changes to reach
    ''' disk.
    ''' </summary>
    Public Sub FixSettingsFile()
        Try

            For Each tl As TargetLine In TargetLines.Contents
                Dim s = tl.Text
                s = TargetLineReplace(s, "global::MySettings", "My.Settings")
                s = TargetLineReplace(s, "(MySettings)", "(My.Settings)")
                s = TargetLineReplace(s, "new MySettings()", "new My.Settings()")
                s = TargetLineReplace(s, "My.MySettings", "My.Settings")
                tl.Text = s
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are appended in call order, and repeated columns are kept.
    ''' </summary>
    Public Sub SaveLineContinuation(ByVal lineNbr As Integer, ByVal colNbr As Integer)
        If Not LineContinuations.Contains(lineNbr) Then
            LineContinuations.Add(lineNbr, New ArrayList)
        End If
        CType(LineContinuations.Item(lineNbr), ArrayList).Add(colNbr)
    End Sub

    ''' <summary>
    ''' For a line with no continuations, a new empty list is returned and not stored, so adding to
    ''' it changes nothing.
    ''' </summary>
    Public Function LineContinuationsFor(ByVal lineNbr As Integer) As ArrayList
        If Not LineContinuations.Contains(lineNbr) Then Return New ArrayList
        Return CType(LineContinuations.Item(lineNbr), ArrayList)
    End Function

    Public Overrides Sub ReadFile(Optional ByVal returnContents As Boolean = False, Optional ByRef contents As String = "")
        MyBase.ReadFile(returnContents, contents)
    End Sub

    ''' <summary>
    ''' The longest matching active import wins. Example: with "System" and "System.Data" active,
    ''' "System.Data.DataSet" matches both; Mid starts after the 11 characters plus the period and
    ''' returns "DataSet". RemoveQualifiersFor can veto any match.
    ''' </summary>
    Public Function RemoveUnnecessaryQualifiers(ByVal identifier As String) As String
        'Remove qualifiers which are unnecessary in C# because the namespace or class is imported or in the "using" list.
        'Work our way from the most qualified name to the least qualified until we find something
        'If we find nothing, just return the identifier we were called with.
        Dim maxImportDefinition As String = ""
        For Each i As String In AllActiveImportDefinitions()
            'We will never remove a qualifier from:
            '            For the Microsoft.VisualBasic.Compatibility.VB6 namespace
            '            For the Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6 namespace
            '            For application namespaces outside the scope of the project root namespace
            '            For any .TargetProject

            If identifier Like i & ".*" AndAlso RemoveQualifiersFor(identifier) Then
                If i.Length > maxImportDefinition.Length Then
                    maxImportDefinition = i
                End If
            End If
        Next
        If maxImportDefinition.Length > 0 Then
            Return Mid(identifier, maxImportDefinition.Length + 2)
        Else
            Return identifier
        End If
    End Function

    ''' <summary>
    ''' Removes deleted names, ignoring case. The GoTo jumps past the Add so a deleted name is never
    ''' added. The source list is the cached AllImportDefinitions.
    ''' </summary>
    Public Function AllActiveImportDefinitions() As ArrayList
        Dim aid As New ArrayList
        For Each i As String In AllImportDefinitions
            For Each di As String In DeletedImportNames
                If di.ToUpper = i.ToUpper Then GoTo bottom
            Next
            aid.Add(i)
bottom:
        Next
        Return aid
    End Function

    ''' <summary>
    ''' Writes the current TargetLines again without converting, so changes made after conversion
    ''' reach the target file.
    ''' </summary>
    Public Sub RewriteTargetLines()
        Try
            Dim sw = NewStreamWriter(CompleteTargetFileName, Project)
            If sw IsNot Nothing Then
                WriteTargetLinesTo(sw)
                sw.Close()
            Else
                ShouldntGetHere()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each Function and Property Get, it looks for bare uses of the routine's C# name inside
    ''' its own lines. Flags are only ever set to True here, never cleared. A Property Get with no
    ''' containing property line is skipped.
    ''' </summary>
    Public Sub SetGenerateReturnVariable()
        'This logic is executed when a FunctionLine, PropertyGetLine or PropertySetLine is declared AS <type of return value>
        'and <name of function> is used in the function as to refer to the value being computed by the function
        'In this case, we need to set the GenerateReturnVariable value for the FunctionLine or PropertyGetLine
        'to TRUE to make this behavior consistent between VB and C#.
        For Each l As LogicalLine In AllLogicalLines.Contents
            Dim rtn = ""
            If l.IsPropertyGetLine Then
                Dim pl = CType(l, PropertyGetLine).ContainingPropertyLine
                If pl Is Nothing Then Continue For
                rtn = pl.Name.ToTargetLanguage
            ElseIf l.IsFunctionLine Then
                rtn = CType(l, FunctionLine).Name.ToTargetLanguage
            Else
                Continue For
            End If
            Dim al = CType(l, AggregateLogicalLine)
            Dim rtnUp = rtn.ToUpper
            For Each ll As LogicalLine In al.AllLogicalLines.Contents
                For Each idRefToken As IdentifierReferenceToken In ll.IdentifierReferenceTokens.Contents
                    ' Names written as Global.* and type-name tokens are not counted as uses of
                    ' the return value.
                    If idRefToken.Value Like "Global.*" OrElse idRefToken.IsTypeNameToken Then Continue For
                    Dim ppt = idRefToken.PrevLogicalToken
                    ' Names used as types, after As, Of, AddressOf or New, members after a period,
                    ' or followed by "(" are not treated as return-value uses.
                    If ppt IsNot Nothing AndAlso (ppt.IsAsToken OrElse ppt.IsOfToken OrElse ppt.IsAddressOfToken OrElse ppt.IsNewToken OrElse ppt.IsPeriodToken) Then Continue For
                    Dim pnt = idRefToken.NextLogicalToken
                    If pnt IsNot Nothing AndAlso pnt.IsLeftParenToken Then Continue For
                    Dim idTerm As Term = idRefToken.FirstTerm
                    ' The comparison ignores case, and only the first term of the reference is
                    ' compared, so "Foo.Bar" counts as a use of Foo.
                    If idTerm.IdentifierText.ToUpper = rtnUp Then
                        ' Example: in function Foo whose last statement is "Foo = x", where the
                        ' left side converts to returnValue, only GenerateReturnVariable is set. A
                        ' "Foo += 1" line also sets GenerationNecessary because its assignment
                        ' token is not "=".
                        If al.IsPropertyGetLine Then
                            CType(al, PropertyGetLine).GenerateReturnVariable = True
                            'Need to capture the case where the "name" of the routine is on the left side of the last statement in a function
                            'If there is something other than that last statement on the left side
                            If Not ll.IsAssignmentLine _
                                OrElse Not ll.IsFinalStatementInRoutine _
                                OrElse CType(ll, AssignmentLine).LeftSideTokens.ToTargetLanguage <> "returnValue" Then
                                CType(al, PropertyGetLine).GenerationNecessary = True
                            End If
                        Else
                            CType(al, FunctionLine).GenerateReturnVariable = True
                            'Need to capture the case where the "name" of the routine is on the left side of the last statement in a function
                            'If there is something other than that last statement on the left side
                            If Not ll.IsAssignmentLine _
                                OrElse Not ll.IsFinalStatementInRoutine _
                                OrElse CType(ll, AssignmentLine).LeftSideTokens.ToTargetLanguage <> "returnValue" _
                                OrElse Not CType(ll, AssignmentLine).AssignmentToken.IsEqualsToken _
                                OrElse ll.FirstLogicalToken IsNot idTerm.Token Then
                                CType(al, FunctionLine).GenerationNecessary = True
                            End If
                        End If
                    End If
                Next
            Next
        Next
    End Sub


End Class
