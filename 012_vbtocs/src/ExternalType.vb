''' <summary>
''' A .NET type of a referenced assembly as a definition: names resolve through its members, and
''' it is written in C# by its full name (or its C# keyword).
''' </summary>
Public Class ExternalType
    Inherits VBConverterObject
    Implements IClassDefinition

    ''' <summary>
    ''' The wrapped type. It may be Nothing, which IsUnknown reports and most members check for.
    ''' </summary>
    Public m_Type As System.Type
    Private m_Terms As TermCollection
    ''' <summary>
    ''' Filled on the first read of MemberNames.
    ''' </summary>
    Private m_MemberNames As Hashtable

    ''' <summary>
    ''' A cache keyed by System.Type and shared across instances. Entries are never removed, so each
    ''' type keeps one ExternalType for as long as the program runs.
    ''' </summary>
    Private Shared m_Instances As New Hashtable

    ''' <summary>
    ''' Direct construction bypasses the cache, and such an instance has its own Terms; InstanceFor
    ''' is what keeps a single instance per type.
    ''' </summary>
    Public Sub New(ByVal t As System.Type)
        MyBase.New()
        m_Type = t
    End Sub

    ''' <summary>
    ''' One shared instance per type.
    ''' </summary>
    Public Shared Function InstanceFor(ByVal t As System.Type) As ExternalType
        ' Nothing in gives Nothing out, so callers can pass a ValueType() result without checking
        ' it first.
        If t Is Nothing Then Return Nothing
        ' The lock makes lookup and insert one step, so two threads asking for the same type
        ' cannot both add it; Hashtable.Add would throw on the duplicate.
        SyncLock m_Instances
            Dim et As ExternalType = CType(m_Instances(t), ExternalType)
            If et Is Nothing Then
                et = New ExternalType(t)
                m_Instances.Add(t, et)
            End If
            Return et
        End SyncLock
    End Function

    ''' <summary>
    ''' Full name as code writes it: nested types joined with ".", generic arity dropped.
    ''' </summary>
    Public Shared Function TypeFullName(ByVal t As System.Type) As String
        If t Is Nothing Then Return ""
        Dim n As String = t.FullName
        ' FullName is Nothing for generic parameters and some open constructed types, so the short
        ' Name is used instead.
        If n Is Nothing Then n = t.Name
        Dim tick As Integer = n.IndexOf("`"c)
        ' The closed generic "System.Collections.Generic.List`1[[System.Int32, ...]]" is cut at
        ' the backtick to "System.Collections.Generic.List", and "Outer+Inner" becomes
        ' "Outer.Inner". A backtick at position 0 is left in place.
        If tick > 0 Then n = n.Substring(0, tick)
        Return n.Replace("+"c, "."c)
    End Function

    ''' <summary>
    ''' The C# keyword of a built-in type ("int" for System.Int32), else the full name; arrays add
    ''' "[]".
    ''' </summary>
    Public Shared Function TargetTypeName(ByVal t As System.Type) As String
        If t Is Nothing Then Return ""
        ' A by-reference parameter type such as Int32& is written as its element type.
        If t.IsByRef Then t = t.GetElementType()
        ' The rank adds commas: a two-dimensional Int32 array gives "int[,]", and a jagged
        ' Int32()() array recurses to "int[][]".
        If t.IsArray Then Return TargetTypeName(t.GetElementType()) & "[" & New String(","c, t.GetArrayRank() - 1) & "]"
        ' A constructed generic type with its type arguments: System.Func<int, int>.
        If t.IsGenericType AndAlso Not t.IsGenericTypeDefinition AndAlso Not t.IsNested Then
            Dim args As New List(Of String)
            For Each a As System.Type In t.GetGenericArguments()
                ' Type arguments recurse, so a List of Int32 arrays gives
                ' "System.Collections.Generic.List<int[]>".
                args.Add(TargetTypeName(a))
            Next
            Return TypeFullName(t) & "<" & String.Join(", ", args.ToArray()) & ">"
        End If
        Select Case TypeFullName(t)
            ' Object, String, Boolean and Byte map through shared Target* names; the other
            ' built-ins map to literal C# keywords.
            Case "System.Object" : Return TargetObjectClass
            Case "System.String" : Return TargetStringType
            Case "System.Boolean" : Return TargetBooleanType
            Case "System.Byte" : Return TargetByteType
            Case "System.SByte" : Return "sbyte"
            Case "System.Int16" : Return "short"
            Case "System.UInt16" : Return "ushort"
            Case "System.Int32" : Return "int"
            Case "System.UInt32" : Return "uint"
            Case "System.Int64" : Return "long"
            Case "System.UInt64" : Return "ulong"
            Case "System.Single" : Return "float"
            Case "System.Double" : Return "double"
            Case "System.Decimal" : Return "decimal"
            Case "System.Char" : Return "char"
            Case "System.Void" : Return "void"
        End Select
        ' Any other type, including enums and open generic definitions, falls back to its full
        ' name with the arity dropped.
        Return TypeFullName(t)
    End Function

#Region "IVBConverterObject"

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' In C# the type is written by its target name.
        Return TargetTypeName(m_Type)
    End Function

    ''' <summary>
    ''' Name of the type's default member (DefaultMemberAttribute), e.g. "Item"; "" when none.
    ''' </summary>
    Public Overrides Function DefaultPropertyName() As String
        Dim p As PropertyInfo = DefaultProperty()
        If p Is Nothing Then Return ""
        Return p.Name
    End Function

#End Region

    ''' <summary>
    ''' Walks from the type up through its base types and returns the first public property named by
    ''' a DefaultMemberAttribute. Passing False to GetCustomAttributes together with the manual loop
    ''' means the nearest declaring type wins.
    ''' </summary>
    Private Function DefaultProperty() As PropertyInfo
        Try
            Dim t As System.Type = m_Type
            While t IsNot Nothing
                For Each a As DefaultMemberAttribute In t.GetCustomAttributes(GetType(DefaultMemberAttribute), False)
                    ' A DefaultMemberAttribute that names a method rather than a property gives
                    ' Nothing here, and the search continues.
                    Dim p As PropertyInfo = t.GetProperty(a.MemberName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
                    If p IsNot Nothing Then Return p
                Next
                t = t.BaseType
            End While
            ' String indexes as Chars.
            If m_Type Is GetType(String) Then Return GetType(String).GetProperty("Chars")
        Catch ex As AmbiguousMatchException
            ' GetProperty throws AmbiguousMatchException when overloaded indexers share a name;
            ' the first public property with index parameters is taken instead.
            For Each p As PropertyInfo In m_Type.GetProperties()
                If p.GetIndexParameters().Length > 0 Then Return p
            Next
        Catch ex As Exception
            ' Any other failure is reported and the result is Nothing.
            HandleException(ex)
        End Try
        Return Nothing
    End Function

#Region "IIdentifierDefinition"

    ''' <summary>
    ''' A type is its own type.
    ''' </summary>
    Public Property Type() As IIdentifierDefinition Implements IIdentifierDefinition.Type
        Get
            ' The setter ignores assignments.
            Return Me
        End Get
        Set(ByVal value As IIdentifierDefinition)
        End Set
    End Property

    Public Property Terms() As TermCollection Implements IIdentifierDefinition.Terms
        Get
            If m_Terms Is Nothing Then m_Terms = New TermCollection
            Return m_Terms
        End Get
        Set(ByVal value As TermCollection)
            m_Terms = value
        End Set
    End Property

    Public ReadOnly Property Arguments() As ArgumentDefinitionCollection Implements IIdentifierDefinition.Arguments
        Get
            ' A type has no parameter list of its own, and its constructors are not exposed here.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Resolves term as a member of the type (ignoring case, as VB does): a nested type becomes an
    ''' ExternalType, any other member an ExternalMemberInfo. Protected members count only with
    ''' includeProtected. Interfaces also search the interfaces they inherit.
    ''' </summary>
    Default Public ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean Implements IIdentifierDefinition.ResolveTerm
        Get
            Try
                If term Is Nothing OrElse m_Type Is Nothing Then Return False
                ' The name looked up is term.IdentifierText(); the identifier argument plays no
                ' part here.
                Dim mi As MemberInfo = FindMember(term.IdentifierText(), includeProtected)
                If mi Is Nothing Then Return False
                If TypeOf mi Is System.Type Then
                    ' Nested types go through the shared cache, while every other member gets a
                    ' new ExternalMemberInfo on each resolution.
                    term.Definition = InstanceFor(CType(mi, System.Type))
                Else
                    term.Definition = New ExternalMemberInfo(mi)
                End If
                Return True
            Catch ex As Exception
                HandleException(ex)
                Return False
            End Try
        End Get
    End Property

    Private Function FindMember(ByVal name As String, ByVal includeProtected As Boolean) As MemberInfo
        ' Static with FlattenHierarchy brings in public static members of base classes, and
        ' IgnoreCase lets "writeline" find WriteLine.
        Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.IgnoreCase Or BindingFlags.FlattenHierarchy
        ' NonPublic also fetches private and internal members; IsAccessible then keeps only the
        ' protected ones.
        If includeProtected Then flags = flags Or BindingFlags.NonPublic
        Dim types As New List(Of System.Type)
        types.Add(m_Type)
        ' GetMember on an interface does not search the interfaces it inherits, so they are added
        ' here. The type itself is searched first, and the first accessible match wins, even among
        ' overloads.
        If m_Type.IsInterface Then types.AddRange(m_Type.GetInterfaces())
        For Each t As System.Type In types
            For Each mi As MemberInfo In t.GetMember(name, flags)
                If IsAccessible(mi, includeProtected) Then Return mi
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps public members, plus protected and protected-internal ones when includeProtected is
    ''' set. Internal-only and private members never pass, and member kinds not listed here are
    ''' rejected.
    ''' </summary>
    Private Shared Function IsAccessible(ByVal mi As MemberInfo, ByVal includeProtected As Boolean) As Boolean
        Select Case mi.MemberType
            Case MemberTypes.Method, MemberTypes.Constructor
                Dim mb As MethodBase = CType(mi, MethodBase)
                Return mb.IsPublic OrElse (includeProtected AndAlso (mb.IsFamily OrElse mb.IsFamilyOrAssembly))
            Case MemberTypes.Field
                Dim fi As FieldInfo = CType(mi, FieldInfo)
                Return fi.IsPublic OrElse (includeProtected AndAlso (fi.IsFamily OrElse fi.IsFamilyOrAssembly))
            Case MemberTypes.Property
                Dim pi As PropertyInfo = CType(mi, PropertyInfo)
                ' A property passes if any accessor passes, for example a public getter with a
                ' private setter.
                For Each acc As MethodInfo In pi.GetAccessors(True)
                    If acc.IsPublic OrElse (includeProtected AndAlso (acc.IsFamily OrElse acc.IsFamilyOrAssembly)) Then Return True
                Next
                Return False
            Case MemberTypes.Event
                Dim add As MethodInfo = CType(mi, EventInfo).GetAddMethod(True)
                ' An event is judged by its add method; an event with none is rejected.
                Return add IsNot Nothing AndAlso (add.IsPublic OrElse (includeProtected AndAlso (add.IsFamily OrElse add.IsFamilyOrAssembly)))
            Case MemberTypes.NestedType
                Dim nt As System.Type = CType(mi, System.Type)
                Return nt.IsNestedPublic OrElse (includeProtected AndAlso (nt.IsNestedFamily OrElse nt.IsNestedFamORAssem))
        End Select
        Return False
    End Function

    Public Overloads Function FullName() As String Implements IIdentifierDefinition.FullName
        Return TypeFullName(m_Type)
    End Function

    Public Function LogicalLine() As LogicalLine Implements IIdentifierDefinition.LogicalLine
        Return Nothing
    End Function

    Public Function SystemType() As System.Type Implements IIdentifierDefinition.SystemType
        Return m_Type
    End Function

    ''' <summary>
    ''' The type's default property (what "x(i)" reads on a value of this type).
    ''' </summary>
    Public Function DefaultPropertyType() As IIdentifierDefinition Implements IIdentifierDefinition.DefaultPropertyType
        ' For an array, x(i) yields the element type, so this is checked before any default
        ' property.
        If m_Type IsNot Nothing AndAlso m_Type.IsArray Then Return InstanceFor(m_Type.GetElementType())
        Dim p As PropertyInfo = DefaultProperty()
        If p Is Nothing Then Return Nothing
        ' Returns a new wrapper on each call, so its Type is the default property's type.
        Return New ExternalMemberInfo(p)
    End Function

    Public Function IsArgumentNameToken() As Boolean Implements IIdentifierDefinition.IsArgumentNameToken
        Return False
    End Function

    Public Function IsClassNameToken() As Boolean Implements IIdentifierDefinition.IsClassNameToken
        Return False
    End Function

    Public Function IsEnum() As Boolean Implements IIdentifierDefinition.IsEnum
        Return m_Type IsNot Nothing AndAlso m_Type.IsEnum
    End Function

    Public Function IsEnumNameToken() As Boolean Implements IIdentifierDefinition.IsEnumNameToken
        Return False
    End Function

    Public Function IsExternalObject() As Boolean Implements IIdentifierDefinition.IsExternalObject
        Return True
    End Function

    Public Function IsMethod() As Boolean Implements IIdentifierDefinition.IsMethod
        Return False
    End Function

    Public Function IsPropertyNameToken() As Boolean Implements IIdentifierDefinition.IsPropertyNameToken
        Return False
    End Function

    Public Function IsRoutineNameToken() As Boolean Implements IIdentifierDefinition.IsRoutineNameToken
        Return False
    End Function

    ''' <summary>
    ''' True for a static class (and a VB module).
    ''' </summary>
    Public Function IsShared() As Boolean Implements IIdentifierDefinition.IsShared
        ' Static classes appear to reflection as both abstract and sealed, which is what this
        ' tests.
        Return m_Type IsNot Nothing AndAlso m_Type.IsAbstract AndAlso m_Type.IsSealed
    End Function

    Public Function IsStruct() As Boolean Implements IIdentifierDefinition.IsStruct
        ' Structures only: enums and primitives such as Int32 are value types too but are
        ' excluded, while Decimal is not primitive and so counts.
        Return m_Type IsNot Nothing AndAlso m_Type.IsValueType AndAlso Not m_Type.IsEnum AndAlso Not m_Type.IsPrimitive
    End Function

    Public Function IsSubNameToken() As Boolean Implements IIdentifierDefinition.IsSubNameToken
        Return False
    End Function

    Public Function IsTokenDefinition() As Boolean Implements IIdentifierDefinition.IsTokenDefinition
        Return False
    End Function

    Public Function IsTypeNameToken() As Boolean Implements IIdentifierDefinition.IsTypeNameToken
        Return False
    End Function

    Public Function IsUnknown() As Boolean Implements IIdentifierDefinition.IsUnknown
        ' Unknown only when no type was wrapped.
        Return m_Type Is Nothing
    End Function

    Public Function IsVariableNameToken() As Boolean Implements IIdentifierDefinition.IsVariableNameToken
        Return False
    End Function

#End Region

#Region "IClassDefinition"

    Public ReadOnly Property Self() As VBConverterObject Implements IClassDefinition.Self
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Superclass() As IClassDefinition Implements IClassDefinition.Superclass
        Get
            ' Object and interfaces have no BaseType, so they report no superclass.
            If m_Type Is Nothing OrElse m_Type.BaseType Is Nothing Then Return Nothing
            Return InstanceFor(m_Type.BaseType)
        End Get
    End Property

    Public ReadOnly Property IsArray() As Boolean Implements IClassDefinition.IsArray
        Get
            Return m_Type IsNot Nothing AndAlso m_Type.IsArray
        End Get
    End Property

    ''' <summary>
    ''' The name of a VB module (a type marked StandardModule), whose members code uses
    ''' unqualified; "" for other types.
    ''' </summary>
    Public ReadOnly Property ModuleName() As String Implements IClassDefinition.ModuleName
        Get
            If m_Type Is Nothing Then Return ""
            ' Passing False means only the attribute on the type itself counts, and the short Name
            ' rather than the full name is returned.
            If m_Type.IsDefined(GetType(Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute), False) Then Return m_Type.Name
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Upper-cased public member name to the name as declared.
    ''' </summary>
    Public ReadOnly Property MemberNames() As Hashtable Implements IClassDefinition.MemberNames
        Get
            If m_MemberNames Is Nothing Then
                m_MemberNames = New Hashtable
                If m_Type IsNot Nothing Then
                    ' Built once from all public members, including inherited ones. The first
                    ' spelling seen for an upper-cased name is kept, so overloads and names
                    ' differing only in case give one entry.
                    For Each mi As MemberInfo In m_Type.GetMembers(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.FlattenHierarchy)
                        If Not m_MemberNames.ContainsKey(mi.Name.ToUpper()) Then m_MemberNames.Add(mi.Name.ToUpper(), mi.Name)
                    Next
                End If
            End If
            Return m_MemberNames
        End Get
    End Property

    Public Function Description() As String Implements IClassDefinition.Description
        Return FullName()
    End Function

    Public Function Constructors() As SameNamedMethods Implements IClassDefinition.Constructors
        ' A new SameNamedMethods named New is returned on each call; the type's reflected
        ' constructors are not consulted.
        Return New SameNamedMethods("New")
    End Function

    Public Function ImplementsCollectionInterface() As Boolean Implements IClassDefinition.ImplementsCollectionInterface
        ' Tests only the non-generic ICollection, so a type that implements only ICollection(Of T)
        ' answers False.
        Return m_Type IsNot Nothing AndAlso GetType(ICollection).IsAssignableFrom(m_Type)
    End Function

    Public Function InitializeComponentSubLine() As SubLine Implements IClassDefinition.InitializeComponentSubLine
        Return Nothing
    End Function

    Public Function IsDefaultProperty() As Boolean Implements IClassDefinition.IsDefaultProperty
        ' False even for a type that has a default property; IsTypeWithDefaultProperty answers
        ' that question.
        Return False
    End Function

    Public Function IsIndexable() As Boolean Implements IClassDefinition.IsIndexable
        ' Indexable means x(i) has a meaning: arrays, or types whose default-property search
        ' succeeds, such as String through Chars.
        Return IsArray OrElse IsTypeWithDefaultProperty()
    End Function

    Public Function IsTypeDefinition() As Boolean Implements IClassDefinition.IsTypeDefinition
        Return True
    End Function

    Public Function IsTypeWithDefaultProperty() As Boolean Implements IClassDefinition.IsTypeWithDefaultProperty
        ' Runs the full DefaultProperty search, base types included, on every call.
        Return DefaultProperty() IsNot Nothing
    End Function

    ''' <summary>
    ''' External types declare no handlers of the converted code.
    ''' </summary>
    Public Function TargetLanguageEventHandler(ByVal delegateTokens As DelegateTokenCollection, Optional ByVal qualifier As String = "", Optional ByVal simplifyEventHandler As Boolean = True) As String Implements IClassDefinition.TargetLanguageEventHandler
        Return ""
    End Function

#End Region

End Class
