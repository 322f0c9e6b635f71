' Models one Visual Basic class declaration line and writes its C# class header. When the line is
' parsed it registers itself with its namespace, file and the project's class-name registry,
' unless it is nested inside another class line. That registry joins every part of a partial
' class, and Superclass, Constructors, IsWindowsForm, IsUserControl and NeedsDefaultInstance all
' read or update the parts together through it. ToTargetLanguage first calls FixVisibilityIssues,
' which may widen modifiers on this class and its in-project ancestors. It then writes the
' modifiers, the base list and the opening brace, and may add a constructor holding field
' initializers and InitializeComponent. Superclass stays Nothing until the Inherits token's
' Definition is set, so ResolveSuperclass must run before anything that walks the ancestor chain.
Imports System.Text

Public Class ClassLine

    Inherits TypeLine
    Implements IClassDefinition
    Public GenericDefinition As TokenCollection
#Region "Constructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds the line from a parsed undefined line and registers it in the places where other code
    ''' later looks up classes.
    ''' </summary>
    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)

        ' If any containing line is a class line, this class is nested, so it is not added to the
        ' namespace, the project registry or the file's class list.
        Dim lines As LogicalLine() = ContainingLines()
        For Each l As LogicalLine In lines
            If l.IsClassLine Then
                Exit Sub
            End If
        Next

        If Not NamespaceDefinition Is Nothing Then
            NamespaceDefinition.Classes.Add(Me)
        End If
        ' Adding the name token here is what lets ClassNameTokensMatching find this line as one
        ' part of a partial class.
        Project.AddClassNameToken(Name)
        Dim f As VBFile = File
        If Not f Is Nothing Then
            f.ClassLines.Add(Me)
        End If
    End Sub
#End Region

    Private m_SuperclassToken As SuperclassReferenceToken
    ''' <summary>
    ''' Holds the Inherits reference of this part only. It is Nothing for parts without Inherits,
    ''' and Superclass then falls back to the other parts.
    ''' </summary>
    Public Property SuperclassToken() As SuperclassReferenceToken
        Get
            Return m_SuperclassToken
        End Get
        Set(ByVal Value As SuperclassReferenceToken)
            m_SuperclassToken = Value
        End Set
    End Property

#Region "Arguments"
    Public Function HasArguments() As Boolean
        Return MyBase.HasArguments
    End Function
    Public ReadOnly Property Arguments() As ArgumentDefinitionCollection
        Get
            Return MyBase.Arguments
        End Get
    End Property

#End Region

#Region "References"
    Private m_References As TermCollection
    ''' <summary>
    ''' Created lazily, so the getter returns an empty collection rather than Nothing unless Nothing
    ''' was assigned through the setter.
    ''' </summary>
    Public Property References() As TermCollection
        Get
            If m_References Is Nothing Then
                m_References = New TermCollection
            End If
            Return m_References
        End Get
        Set(ByVal Value As TermCollection)
            m_References = Value
        End Set
    End Property

#End Region
    Public Overrides Function IsPropertyNameToken() As Boolean
        Return MyBase.IsPropertyNameToken()
    End Function

    ''' <summary>
    ''' Returns C# assignment statements, one per line, for fields of this class whose initializers
    ''' are not static. A note comment comes first. The result is "" when the setting is off or no
    ''' such field exists. For example, a field Count whose initializer converts to GetCount()
    ''' yields the line "Count = GetCount();". ToTargetLanguage places this text inside a
    ''' constructor it generates.
    ''' </summary>
    Public Function ClassVariableInitializationToTargetLanguage() As String
        Dim builder As New StringBuilder
        Dim cnt As Integer = 0
        builder.Append("// LorneRex Note: Non-static class variable initialization is below.  Class variables cannot be initially assigned non-static values in C#.")
        builder.Append(vbCrLf)

        If ApplicationSettings.PutNonStaticInitializersIntoConstructors Then
            Dim alRegionClearedLogicalLines As New ArrayList
            ' LogicalLines.Contents does not include lines inside regions, so each region's direct
            ' lines are added after it. Only one level of regions is flattened this way.
            For Each l As LogicalLine In LogicalLines.Contents 'does not includes lines inside regions
                alRegionClearedLogicalLines.Add(l)
                If l.IsRegionLine Then
                    Dim rl As RegionLine = CType(l, RegionLine)
                    For Each rll As LogicalLine In rl.LogicalLines.Contents
                        alRegionClearedLogicalLines.Add(rll)
                    Next
                End If
            Next

            For Each l As LogicalLine In alRegionClearedLogicalLines
                Dim vdl As VariableDeclarationLine
                If l.IsVariableDeclarationLine Then
                    vdl = CType(l, VariableDeclarationLine)
                    ' Only class-level declarations are considered, not locals inside routines.
                    If vdl.IsClassDeclaration Then
                        Dim definitions As VariableConstantDefinition() = vdl.Definitions.Contents
                        For Each d As VariableDefinition In definitions
                            If d.HasNonStaticInitializer Then
                                Dim s As String = d.Name.ToTargetLanguage & " = " & d.InitialValueToTargetLanguage & ";"
                                If s.Length > 0 Then
                                    builder.Append(s)
                                    builder.Append(vbCrLf)
                                    cnt += 1
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
        ' The count, not the builder length, decides the result, because the builder always holds
        ' the note text even when no assignment was added.
        If cnt = 0 Then
            Return ""
        End If
        Return builder.ToString
    End Function

    Public Function IsTypeDefinition() As Boolean Implements IClassDefinition.IsTypeDefinition
        Return True
    End Function

    Public Function IsDefaultProperty() As Boolean Implements IClassDefinition.IsDefaultProperty
        Return False
    End Function

    ''' <summary>
    ''' Succeeds on this class's own default property, otherwise walks up the superclass chain. Each
    ''' ancestor applies the same test to itself.
    ''' </summary>
    Public Function IsTypeWithDefaultProperty() As Boolean Implements IClassDefinition.IsTypeWithDefaultProperty
        If Not DefaultProperty Is Nothing Then
            Return True
        End If
        Dim ic As IClassDefinition = Superclass
        While Not ic Is Nothing
            If ic.IsTypeWithDefaultProperty Then
                Return True
            End If
            ic = ic.Superclass
        End While
        Return False
    End Function

    ''' <summary>
    ''' Uses this class's default property type if it has one, otherwise defers recursively to the
    ''' superclass. The result is Nothing when no class in the chain has one.
    ''' </summary>
    Public Function DefaultPropertyType() As IIdentifierDefinition Implements IClassDefinition.DefaultPropertyType
        If Not DefaultProperty Is Nothing Then
            Return DefaultProperty.Type
        End If
        Dim sc As IClassDefinition = Superclass
        If sc Is Nothing Then
            Return Nothing
        End If
        Return sc.DefaultPropertyType
    End Function

#Region "Identifiers"
    ''' <summary>
    ''' Finds the base type in three steps. It uses this part's Inherits token if present, otherwise
    ''' the first other part of the same class that has one, otherwise System.Object as an external
    ''' type. An unresolved token gives Nothing.
    ''' </summary>
    Public ReadOnly Property Superclass() As IClassDefinition Implements IClassDefinition.Superclass
        Get
            Dim AncestorReference As SuperclassReferenceToken
            AncestorReference = SuperclassToken
            If AncestorReference Is Nothing Then
                For Each t As ClassNameToken In Project.ClassNameTokensMatching(Name).Contents
                    If Not t Is Me Then
                        Dim cl As ClassLine = CType(t.LogicalLine, ClassLine)
                        If Not cl.SuperclassToken Is Nothing Then
                            AncestorReference = cl.SuperclassToken
                            Exit For
                        End If
                    End If
                Next
                ' A class with no Inherits in any part is reported as deriving from Object, so
                ' ancestor walks end at an external type rather than at Nothing.
                If AncestorReference Is Nothing Then
                    Return ExternalType.InstanceFor(GetType(Object))
                End If
            End If
            If AncestorReference.Definition Is Nothing Then
                Return Nothing
            End If

            ' A base class defined in the project returns its ClassLine. A class naming itself
            ' returns Nothing so that chain walks cannot loop.
            If AncestorReference.Definition.IsClassNameToken Then
                Dim cnt As ClassNameToken = CType(AncestorReference.Definition, ClassNameToken)
                If cnt.LogicalLine Is Me Then
                    'An inherited class can't inherit itself (infinite loop)
                    Return Nothing
                Else
                    Return CType(cnt.LogicalLine, ClassLine)
                End If
            End If
            ' When the definition cannot be cast directly, it is treated as external member info.
            ' A constructor, whose full name ends in "..ctor", is replaced by its declaring type;
            ' anything else is wrapped as an external type. The token's Definition is overwritten,
            ' so later calls succeed on the first cast.
            Try
                Return CType(AncestorReference.Definition, IClassDefinition)
            Catch ex1 As Exception
                Try
                    Dim emi As ExternalMemberInfo = CType(AncestorReference.Definition, ExternalMemberInfo)
                    If emi.FullName Like "*..ctor" Then
                        AncestorReference.Definition = emi.Type
                        Return CType(AncestorReference.Definition, IClassDefinition)
                    End If
                    AncestorReference.Definition = ExternalType.InstanceFor(CType(emi.MemberInfo, System.Type))
                    Return CType(AncestorReference.Definition, IClassDefinition)
                Catch ex2 As Exception
                    ModMain.HandleException(ex2)
                    Return Nothing
                End Try
            End Try
        End Get
    End Property

#End Region

    Public NotOverridable Overrides Function IsClassLine() As Boolean
        Return True
    End Function
    Protected NotOverridable Overrides ReadOnly Property IdentifyingTokenType() As System.Type
        Get
            Return GetType(ClassToken)
        End Get
    End Property
    Protected NotOverridable Overrides Function CreateModifierCollection(ByVal tokens As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer) As ModifierTokenCollection
        Return New ClassModifierTokenCollection(tokens, startIndex, endIndex)
    End Function
    Protected NotOverridable Overrides Function CreateNameToken(ByVal t As Token) As AggregateNameToken
        Return New ClassNameToken(t)
    End Function

    ''' <summary>
    ''' A line is a class line when it has at least one logical token and any of its tokens is a
    ''' Class keyword token, in any position.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            If u.LogicalTokenCount = 0 Then
                Return False
            ElseIf u.Tokens.AnyTokenIs(GetType(ClassToken)) Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Asks the Inherits token to resolve its identifier, which Superclass relies on through the
    ''' token's Definition.
    ''' </summary>
    Public Sub ResolveSuperclass()
        If Not SuperclassToken Is Nothing Then
            SuperclassToken.ResolveIdentifier(True)
        End If
    End Sub

    ''' <summary>
    ''' Delegates to the name token with protected members excluded, whatever includeProtected says.
    ''' Exceptions are reported to the project and treated as no match.
    ''' </summary>
    Public NotOverridable Overrides ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean
        Get
            Try
                Return Name(term, identifier, False)
            Catch ex As Exception
                ModMain.HandleException(Project, ex)
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Writes everything from the header up to the opening brace, plus an optional generated
    ''' constructor and default-instance region. The MyApplication class in an
    ''' Application*.Designer.vb file is replaced entirely by ApplicationEventToTargetLanguage.
    ''' </summary>
    Public NotOverridable Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        If Not Name Is Nothing AndAlso Name.ToTargetLanguage = "MyApplication" AndAlso
            Not File Is Nothing AndAlso File.FileNameWithoutDirectory Like "Application*.Designer.vb" Then
            Return ApplicationEventToTargetLanguage()
        End If

        Dim builder As New StringBuilder
        ' A blank line separates this header from a preceding attribute line unless that attribute
        ' line stands alone.
        If Not PreviousLogicalLine Is Nothing AndAlso PreviousLogicalLine.IsAttributeLine Then
            If Not CType(PreviousLogicalLine, AttributeLine).IsStandAloneAttributeLine Then
                builder.Append(vbCrLf)
            End If
        End If

        builder.Append(MyBase.ToTargetLanguage)
        ' This must run before Modifiers is read below, so that any widened visibility appears in
        ' the output.
        FixVisibilityIssues()
        Dim s As String = Modifiers.ToTargetLanguage
        ' C# marks every part of a class declared in parts partial, just before "class" (VB lets
        ' one part leave Partial out, and takes it before Public).
        If OtherMatchingClassLines().ContentsCount > 0 OrElse s.Contains("partial") Then s = (Replace(s, "partial", "").Replace("  ", " ").Trim & " partial").Trim
        If s.Length > 0 Then
            builder.Append(s & " ")
        End If
        builder.Append("class " & Name.ToTargetLanguage & GenericTypeDefinitionsToTargetLanguage())
        Dim baseTypes As New ArrayList
        ' An explicit Inherits Object is dropped, since C# classes derive from object anyway.
        If Not SuperclassToken Is Nothing AndAlso SuperclassToken.ToTargetLanguage <> "Object" Then
            baseTypes.Add(SuperclassToken)
        End If
        If Not Me.Interfaces Is Nothing Then
            For Each inter As ImplementsClause In Me.Interfaces.Contents
                baseTypes.Add(inter)
            Next
        End If
        Dim first As Boolean = True
        ' The first base type is preceded by " : " and the rest by ", ", so the superclass always
        ' comes before the interfaces.
        For Each i As VBConverterObject In baseTypes
            If first Then
                builder.Append(" : ")
                builder.Append(i.ToTargetLanguage)
                first = False
            Else
                builder.Append(", " & i.ToTargetLanguage)
            End If
        Next
        ' A class nested in an interface gets a note, and this line and all lines it contains are
        ' marked dead.
        If Not ContainingInterfaceLine Is Nothing Then
            builder.Append(" // LorneRex Note: This class was moved above and outside the interface, since classes in interfaces aren't supported in C#.")
            IsDead = True
            For Each l As LogicalLine In AllLogicalLines.Contents
                l.IsDead = True
            Next
        End If
        ' The opening brace is written here, and ShouldHaveBraceAfterLine returns False for class
        ' lines.
        builder.Append(vbCrLf)
        builder.Append("{")

        Dim classVariableInitialization As String = ClassVariableInitializationToTargetLanguage()
        Dim instanceInitialization As String = ""

        Dim DefaultInstanceWasNeeded As Boolean = False
        ' InitializeComponent is called only for forms and user controls in projects that are not
        ' VS2003 projects. A default instance also sets the file's Windows Forms flag.
        If Project.IsNotVS2003 Then
            If IsWindowsForm() OrElse IsUserControl() Then
                instanceInitialization = "InitializeComponent();"
                If NeedsDefaultInstance Then
                    instanceInitialization &= ModMain.DefaultInstanceInitialization()
                    DefaultInstanceWasNeeded = True
                    If Not File Is Nothing Then
                        File.NeedsWindowsForms = True
                    End If
                End If
            End If
        End If
        ' With nothing to initialize, the header and brace are the whole output.
        If classVariableInitialization.Length = 0 AndAlso instanceInitialization = "" Then
            Return builder.ToString
        End If

        ' A constructor is generated only when no part of the class declares one and this is not a
        ' designer file. If a constructor exists, the initialization text built above is not
        ' written by this method.
        If Constructors.ContentsCount = 0 AndAlso Not File.FileNameWithoutDirectory.ToUpper Like "*.DESIGNER.VB" Then
            builder.Append(vbCrLf)
            builder.Append("public " & Name.ToTargetLanguage & "()")
            builder.Append(vbCrLf)
            builder.Append("{")
            builder.Append(vbCrLf)
            If Not classVariableInitialization.Length = 0 Then
                builder.Append(classVariableInitialization)
                builder.Append(vbCrLf)
            End If
            If instanceInitialization.Length > 0 Then
                builder.Append(instanceInitialization)
                builder.Append(vbCrLf)
            End If
            builder.Append("}")
        End If
        ' The default-instance region template has its FORM_NAME placeholder replaced with the
        ' class name. It is added only outside designer files, matching the parts that
        ' NeedsDefaultInstance marks.
        If Not File.FileNameWithoutDirectory.ToUpper Like "*.DESIGNER.VB" Then
            If DefaultInstanceWasNeeded Then
                builder.Append(Replace(ModMain.DefaultInstanceRegion(), "FORM_NAME", Name.ToTargetLanguage))
            End If
        End If
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Widens a non-public class to the highest visibility among its references. Public references
    ''' make it public. Protected references make it protected when it is nested in a class, and
    ''' public otherwise. Then it forces in-project ancestors to be at least as visible and
    ''' reconverts their lines.
    ''' </summary>
    Private Sub FixVisibilityIssues()
        If Modifiers Is Nothing OrElse Not Modifiers.IsPublic Then
            If Not Name Is Nothing AndAlso Not Name.References Is Nothing Then
                Dim mods As ModifierTokenCollection = Name.References.HighestVisibility
                If Modifiers Is Nothing Then
                    Modifiers = New ModifierTokenCollection
                End If
                If Not mods Is Nothing Then
                    If mods.IsPublic Then
                        Modifiers.ForcePublic()
                    ElseIf mods.IsProtected Then
                        Dim parent As AggregateLogicalLine
                        parent = SignificantParent()
                        If Not parent Is Nothing AndAlso parent.IsClassLine Then
                            Modifiers.ForceProtected()
                        Else
                            Modifiers.ForcePublic()
                        End If
                    End If
                End If
            End If
        End If

        ' Private classes impose nothing on their ancestors, so propagation stops here.
        If Modifiers.IsPrivate Then
            Return
        End If

        'Superclasses need to be made at least as public as this class
        Dim ancestor As IClassDefinition = Me.Superclass
        'Avoid infinite loops
        Dim coveredSuperClasses As New List(Of IClassDefinition)
        ' The walk stops at the first external type, such as Object, and on a repeated ancestor.
        ' Every ancestor reached here is cast to ClassLine.
        While Not ancestor Is Nothing AndAlso Not ancestor.IsExternalObject
            coveredSuperClasses.Add(ancestor)
            Dim superclassModifiers As ModifierTokenCollection = CType(ancestor, ClassLine).Modifiers
            ' A public class makes each ancestor public. A protected one makes each ancestor
            ' protected unless it is already public or protected. Each changed ancestor is
            ' reconverted so its own emitted header reflects the change.
            If Modifiers.IsPublic Then
                If superclassModifiers Is Nothing Then
                    superclassModifiers = New ModifierTokenCollection
                    superclassModifiers.ForcePublic()
                    CType(ancestor, ClassLine).Modifiers = superclassModifiers
                    CType(ancestor, ClassLine).ReconvertLogicalLine()
                ElseIf Not superclassModifiers.IsPublic Then
                    superclassModifiers.ForcePublic()
                    CType(ancestor, ClassLine).ReconvertLogicalLine()
                End If
            ElseIf Modifiers.IsProtected Then
                If superclassModifiers Is Nothing Then
                    superclassModifiers = New ModifierTokenCollection
                    superclassModifiers.ForceProtected()
                    CType(ancestor, ClassLine).Modifiers = superclassModifiers
                    CType(ancestor, ClassLine).ReconvertLogicalLine()
                ElseIf Not superclassModifiers.IsPublic AndAlso Not superclassModifiers.IsProtected Then
                    superclassModifiers.ForceProtected()
                    CType(ancestor, ClassLine).ReconvertLogicalLine()
                End If
            End If
            ancestor = ancestor.Superclass
            If coveredSuperClasses.Contains(ancestor) Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' Emits a complete partial MyApplication class deriving from WindowsFormsApplicationBase, with
    ''' a static Main that runs it and a constructor. The constructor subscribes each application
    ''' event for which ApplicationEvents.vb defines a handler named MyApplication_EventName.
    ''' </summary>
    Private Function ApplicationEventToTargetLanguage() As String
        Dim builder As New System.Text.StringBuilder
        builder.Append("public partial class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase")
        builder.Append(vbCrLf)
        builder.Append("{")
        builder.Append(vbCrLf)
        If Not Project Is Nothing AndAlso Not Project.IsCompactFramework Then
            ' STAThread is added only when the project is known and is not a Compact Framework
            ' project.
            builder.Append("[STAThread]")
        End If
        builder.Append(vbCrLf)
        builder.Append("static void Main()")
        ' Records on the project that an entry point now exists.
        If Not Project Is Nothing Then Project.MainCreated = True
        builder.Append(vbCrLf)
        builder.Append("{")
        builder.Append(vbCrLf)
        builder.Append("(new MyApplication()).Run(new string[] {});")
        builder.Append(vbCrLf)
        builder.Append("}")
        builder.Append(vbCrLf)
        builder.Append(vbCrLf)
        builder.Append("[global::System.Diagnostics.DebuggerStepThrough()]public MyApplication() : base(global::Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)")
        builder.Append(vbCrLf)
        builder.Append("{")
        builder.Append(vbCrLf)

        'Handle specific events:
        Dim f As VBFile = Project.VbFiles("MY PROJECT\APPLICATIONEVENTS.VB")
        If Not f Is Nothing Then
            For Each cl As ClassLine In f.ClassLines.Contents
                If cl.Name.Value = "MyApplication" Then
                    'NetworkAvailabilityChanged Event (MyApplication, Microsoft.VisualBasic.Devices.NetworkAvailableEventHandler)
                    If cl.ChildRoutineExists("MyApplication_NetworkAvailabilityChanged") Then
                        builder.Append("base.NetworkAvailabilityChanged += new global::Microsoft.VisualBasic.Devices.NetworkAvailableEventHandler(this.MyApplication_NetworkAvailabilityChanged);")
                        builder.Append(vbCrLf)
                    End If

                    'Shutdown Event (MyApplication, Microsoft.VisualBasic.ApplicationServices.ShutdownEventHandler)
                    If cl.ChildRoutineExists("MyApplication_Shutdown") Then
                        builder.Append("base.Shutdown += new global::Microsoft.VisualBasic.ApplicationServices.ShutdownEventHandler(this.MyApplication_Shutdown);")
                        builder.Append(vbCrLf)
                    End If

                    'Startup Event (MyApplication, Microsoft.VisualBasic.ApplicationServices.StartupEventHandler)
                    If cl.ChildRoutineExists("MyApplication_Startup") Then
                        builder.Append("base.Startup += new global::Microsoft.VisualBasic.ApplicationServices.StartupEventHandler(this.MyApplication_Startup);")
                        builder.Append(vbCrLf)
                    End If

                    'StartupNextInstance Event (MyApplication, Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventHandler)
                    If cl.ChildRoutineExists("MyApplication_StartupNextInstance") Then
                        builder.Append("base.StartupNextInstance += new global::Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventHandler(this.MyApplication_StartupNextInstance);")
                        builder.Append(vbCrLf)
                    End If

                    'UnhandledException Event (MyApplication, Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventHandler)
                    If cl.ChildRoutineExists("MyApplication_UnhandledException") Then
                        builder.Append("base.UnhandledException += new global::Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventHandler(this.MyApplication_UnhandledException);")
                        builder.Append(vbCrLf)
                    End If

                    ' Every term named ShutDownStyle in this class's lines gets the alternate name
                    ' ShutdownStyle, matching the casing of the base-class property.
                    For Each line As LogicalLine In AllLogicalLines.Contents
                        For Each nt As Term In line.TermsNamed("ShutDownStyle")
                            nt.AltName() = "ShutdownStyle"
                        Next
                    Next
                    ' Only the first MyApplication class in that file is processed.
                    Exit For
                End If
            Next
        End If

        ' The four lines starting with this one are marked to be ignored, since this method's
        ' output replaces them. If fewer lines follow, the exception from a missing
        ' NextLogicalLine ends the marking silently.
        Try
            Me.ShouldIgnore = True
            Me.NextLogicalLine.ShouldIgnore = True
            Me.NextLogicalLine.NextLogicalLine.ShouldIgnore = True
            Me.NextLogicalLine.NextLogicalLine.NextLogicalLine.ShouldIgnore = True
        Catch
        End Try
        Return builder.ToString
    End Function

#Region "IClassDefinition"
    Public ReadOnly Property [Self]() As VBConverterObject Implements IClassDefinition.Self
        Get
            Return Me
        End Get
    End Property

    Public NotOverridable Overrides Property Type() As IIdentifierDefinition Implements IClassDefinition.Type
        Get
            Return MyBase.Type
        End Get
        Set(ByVal Value As IIdentifierDefinition)
            MyBase.Type = Value
        End Set
    End Property

    ''' <summary>
    ''' Always reads as Nothing, and assignments are discarded.
    ''' </summary>
    Public Property Terms() As TermCollection Implements IIdentifierDefinition.Terms
        Get
            Return Nothing
        End Get
        Set(ByVal Value As TermCollection)
        End Set
    End Property

    Public ReadOnly Property IsArray() As Boolean Implements IClassDefinition.IsArray
        Get
            Return False
        End Get
    End Property

    Public NotOverridable Overrides Function IsClassNameToken() As Boolean Implements IClassDefinition.IsClassNameToken
        Return MyBase.IsClassNameToken
    End Function

    Public Function IsMethod() As Boolean Implements IClassDefinition.IsMethod
        Return False
    End Function

    Public NotOverridable Overrides Function IsRoutineNameToken() As Boolean Implements IClassDefinition.IsRoutineNameToken
        Return MyBase.IsRoutineNameToken
    End Function

    Public NotOverridable Overrides Function IsVariableNameToken() As Boolean Implements IClassDefinition.IsVariableNameToken
        Return MyBase.IsVariableNameToken
    End Function

    Public ReadOnly Property ModuleName() As String Implements IClassDefinition.ModuleName
        Get
            Return ""
        End Get
    End Property

    Public NotOverridable Overrides Function Description() As String Implements IClassDefinition.Description
        Return MyBase.Description
    End Function

    Public Function TargetLanguageEventHandler(ByVal delegateTokens As DelegateTokenCollection, Optional ByVal qualifier As String = "", Optional ByVal simplifyEventHandler As Boolean = True) As String Implements IClassDefinition.TargetLanguageEventHandler
        Return ""
    End Function

    ''' <summary>
    ''' Gathers the constructor names from every part of the class into one "New" group, so a
    ''' constructor in any part counts.
    ''' </summary>
    Public Function Constructors() As SameNamedMethods Implements IClassDefinition.Constructors
        Dim c As New SameNamedMethods("New")
        For Each cl As ClassLine In AllMatchingClassLines().Contents
            For Each ctorLine As ConstructorLine In cl.ConstrustorLines
                c.Add(ctorLine.Name)
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' Compares each Implements token's value case-insensitively with ICOLLECTION.
    ''' </summary>
    Public Function ImplementsCollectionInterface() As Boolean Implements IClassDefinition.ImplementsCollectionInterface
        For Each t As Token In [Implements].Contents
            If t.Value.ToUpper = "ICOLLECTION" Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

    Public NotOverridable Overrides Function IsArgumentNameToken() As Boolean
        Return False
    End Function

    Public NotOverridable Overrides ReadOnly Property ShouldHaveBraceAfterLine() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Function IsStruct() As Boolean Implements IClassDefinition.IsStruct
        Return False
    End Function

    Public Function LogicalLine() As LogicalLine Implements IClassDefinition.LogicalLine
        Return Me
    End Function

    Public Overloads Function FullName() As String Implements IIdentifierDefinition.FullName
        Return Me.FullyQualifiedNameWithoutModule
    End Function

    ''' <summary>
    ''' IsArray is always False for a class, so the result depends only on a default property
    ''' somewhere in the chain.
    ''' </summary>
    Public Function IsIndexable() As Boolean Implements IClassDefinition.IsIndexable
        If IsTypeWithDefaultProperty Then
            Return True
        End If
        If IsArray Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True only for a strict descendant: c itself gives False. Each ancestor matches c
    ''' either as the same object or by equal FullName.
    ''' </summary>
    Public Function IsSubClassOf(ByVal c As ClassLine) As Boolean
        If c Is Nothing Then
            Return False
        End If
        Dim current As IClassDefinition = Me
        If current Is c Then
            Return False
        End If
        current = current.Superclass
        While Not current Is Nothing
            If current Is c OrElse current.FullName = c.FullName Then
                Return True
            Else
                current = current.Superclass
            End If
        End While
        Return False
    End Function

    Public Overrides Function IsExternalObject() As Boolean Implements IClassDefinition.IsExternalObject
        Return False
    End Function

    Public Overrides Function IsTypeNameToken() As Boolean Implements IIdentifierDefinition.IsTypeNameToken
        Return MyBase.IsTypeNameToken()
    End Function
    Public Overrides Function IsSubNameToken() As Boolean Implements IIdentifierDefinition.IsSubNameToken
        Return MyBase.IsSubNameToken()
    End Function

    ''' <summary>
    ''' Checks the ancestor chain of every part of the class, because the Inherits clause may sit in
    ''' any part.
    ''' </summary>
    Public Function IsUserControl() As Boolean
        Try
            For Each l As ClassLine In AllMatchingClassLines().Contents
                Dim c As IClassDefinition = l.Superclass
                While Not c Is Nothing
                    If c.FullName = "System.Windows.Forms.UserControl" Then
                        Return True
                    End If
                    c = c.Superclass
                End While
            Next
            Return False
        Catch ex As Exception
            ModMain.HandleException(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Like IsUserControl but for Form, with a list of visited ancestors that ends the walk when a
    ''' superclass repeats.
    ''' </summary>
    Public Function IsWindowsForm() As Boolean
        Try
            For Each l As ClassLine In AllMatchingClassLines().Contents
                Dim c As IClassDefinition = l.Superclass
                Dim foundSuperClasses As New List(Of IClassDefinition)
                While Not c Is Nothing
                    foundSuperClasses.Add(c)
                    If c.FullName = "System.Windows.Forms.Form" Then
                        Return True
                    End If
                    c = c.Superclass
                    If foundSuperClasses.Contains(c) Then
                        ' recursive superclasses
                        Exit While
                    End If
                End While
            Next
            Return False
        Catch ex As Exception
            ModMain.HandleException(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only for a Windows Forms class whose part lives in a file named like *.Designer.vb,
    ''' checked case-insensitively.
    ''' </summary>
    Public Function IsGeneratedByWindowsFormsDesigner() As Boolean
        If Not IsWindowsForm() Then
            Return False
        End If
        If Me.File.FileNameWithoutDirectory.ToUpper Like "*.DESIGNER.VB" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Includes this line. If the lookup throws, the error is reported and the lines gathered so
    ''' far are returned.
    ''' </summary>
    Public Function AllMatchingClassLines() As LogicalLineCollection
        Dim cnts As New LogicalLineCollection
        Try
            For Each t As ClassNameToken In Project().ClassNameTokensMatching(Name).Contents
                cnts.Add(t.LogicalLine)
            Next
            Return cnts
        Catch ex As Exception
            ModMain.HandleException(ex)
            Return cnts
        End Try
    End Function
    ''' <summary>
    ''' Same as AllMatchingClassLines but leaves out this line. A non-empty result means the class
    ''' is declared in several parts.
    ''' </summary>
    Public Function OtherMatchingClassLines() As LogicalLineCollection
        Dim cnts As New LogicalLineCollection
        Try
            For Each t As ClassNameToken In Project().ClassNameTokensMatching(Name).Contents
                If Not t.LogicalLine Is Me Then
                    cnts.Add(t.LogicalLine)
                End If
            Next
            Return cnts
        Catch ex As Exception
            ModMain.HandleException(ex)
            Return cnts
        End Try

    End Function

#Region "NeedsDefaultInstance"
    Private _needsDefaultInstance As Boolean
    ''' <summary>
    ''' Shared across all parts of the class. Setting False clears every part. Setting True does
    ''' nothing if any part is already marked, otherwise it marks every part except
    ''' designer-generated ones. For a form split across Form1.vb and Form1.Designer.vb, only the
    ''' Form1.vb part becomes True.
    ''' </summary>
    Public Property NeedsDefaultInstance() As Boolean
        Get
            Return _needsDefaultInstance
        End Get
        Set(ByVal Value As Boolean)
            If Not Value Then
                For Each cl As ClassLine In AllMatchingClassLines().Contents
                    cl._needsDefaultInstance = False
                Next
            Else
                For Each cl As ClassLine In AllMatchingClassLines().Contents
                    If cl._needsDefaultInstance Then
                        Return
                    End If
                Next
                For Each cl As ClassLine In AllMatchingClassLines().Contents
                    If Not cl.IsGeneratedByWindowsFormsDesigner Then
                        cl._needsDefaultInstance = True
                    End If
                Next
            End If
        End Set
    End Property

#End Region

    Public Overloads Function IsShared() As Boolean Implements IIdentifierDefinition.IsShared
        Return False
    End Function

    Public Function IsProperty() As Boolean Implements IVBConverterObject.IsProperty
        Return False
    End Function

    Public Function IsVariable() As Boolean Implements IVBConverterObject.IsVariable
        Return False
    End Function

    Public Function IsUnknown() As Boolean Implements IIdentifierDefinition.IsUnknown
        Return False
    End Function

    Public Function IsField() As Boolean Implements IVBConverterObject.IsField
        Return False
    End Function

    Public DefaultInstanceRegionAdded As Boolean
    ''' <summary>
    ''' Returns the converted name of the first property line marked Default, or "" when there is
    ''' none or an exception is reported.
    ''' </summary>
    Public Function DefaultPropertyName() As String Implements IVBConverterObject.DefaultPropertyName
        Try
            For Each p As PropertyLine In PropertyLines().Contents
                If p.IsDefault Then
                    Return p.Name.ToTargetLanguage
                End If
            Next
            Return ""
        Catch ex As Exception
            ModMain.HandleException(ex)
            Return ""
        End Try
    End Function
    Public Function IsEnum() As Boolean Implements IIdentifierDefinition.IsEnum
        Return False
    End Function

    Public Function IsTokenDefinition() As Boolean Implements IClassDefinition.IsTokenDefinition
        Return False
    End Function

    Public Overrides Function IsEnumNameToken() As Boolean Implements IIdentifierDefinition.IsEnumNameToken
        Return False
    End Function

#Region "Collisions"
    Private _MemberNames As Hashtable
    ''' <summary>
    ''' Built once and cached, holding the upper-cased names of routines and declared variables as
    ''' keys with value 0. Members added after the first read are not reflected.
    ''' </summary>
    Public ReadOnly Property MemberNames() As Hashtable Implements IClassDefinition.MemberNames
        Get
            If Not _MemberNames Is Nothing Then
                Return _MemberNames
            End If
            Dim ht As New Hashtable
            For Each r As RoutineLineAbstract In AllRoutineLineAbstractLines().Contents
                If Not ht.Contains(r.Name.Value.ToUpper) Then
                    ht.Add(r.Name.Value.ToUpper, 0)
                End If
            Next
            For Each vdl As VariableDeclarationLine In AllVariableDeclarationLines().Contents
                For Each vd As VariableConstantDefinition In vdl.Definitions.Contents
                    If Not ht.Contains(vd.Name.Value.ToUpper) Then
                        ht.Add(vd.Name.Value.ToUpper, 0)
                    End If
                Next
            Next
            _MemberNames = ht
            Return _MemberNames
        End Get
    End Property
#End Region

    Public Function InitializeComponentSubLine() As SubLine Implements IClassDefinition.InitializeComponentSubLine
        For Each cl As ClassLine In AllMatchingClassLines().Contents
            If Not cl.LocalInitializeComponentSubLine Is Nothing Then
                Return cl.LocalInitializeComponentSubLine
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' InitializeComponentSubLine returns the first non-Nothing value of this field across all
    ''' parts of the class, so it may be set on only one part.
    ''' </summary>
    Public LocalInitializeComponentSubLine As SubLine
    ''' <summary>
    ''' Holds this part's constructor lines. Constructors combines these lists from every part.
    ''' </summary>
    Public ConstrustorLines As New ArrayList

End Class
