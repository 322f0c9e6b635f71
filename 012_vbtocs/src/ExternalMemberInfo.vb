''' <summary>
''' A member (field, property, method, event, constructor) of a .NET type of a referenced
''' assembly as a definition. Its Type is the type of its value (a method's return type, an
''' event's handler type, a constructor's own type).
''' </summary>
Public Class ExternalMemberInfo
    Inherits VBConverterObject
    Implements IIdentifierDefinition

    ''' <summary>
    ''' The reflected member that every answer is computed from; it is set only by the constructor.
    ''' </summary>
    Private m_MemberInfo As MemberInfo
    ''' <summary>
    ''' Created empty on the first read of Terms unless a caller has set it.
    ''' </summary>
    Private m_Terms As TermCollection
    ''' <summary>
    ''' Built once from the member's parameters on the first read of Arguments.
    ''' </summary>
    Private m_Arguments As ArgumentDefinitionCollection

    Public Sub New(ByVal mi As MemberInfo)
        MyBase.New()
        m_MemberInfo = mi
    End Sub

    Public ReadOnly Property MemberInfo() As MemberInfo
        Get
            Return m_MemberInfo
        End Get
    End Property

    ''' <summary>
    ''' The type of the member's value, used by Type, SystemType, IsEnum, ResolveTerm and the
    ''' default-property methods. A method with no return value gives System.Void, and a member kind
    ''' not listed here, such as Custom, gives Nothing.
    ''' </summary>
    Private Function ValueType() As System.Type
        Select Case m_MemberInfo.MemberType
            Case MemberTypes.Field : Return CType(m_MemberInfo, FieldInfo).FieldType
            Case MemberTypes.Property : Return CType(m_MemberInfo, PropertyInfo).PropertyType
            Case MemberTypes.Method : Return CType(m_MemberInfo, MethodInfo).ReturnType
            Case MemberTypes.Event : Return CType(m_MemberInfo, EventInfo).EventHandlerType
            ' A constructor's value is an instance of the type that declares it.
            Case MemberTypes.Constructor : Return m_MemberInfo.DeclaringType
            Case MemberTypes.NestedType, MemberTypes.TypeInfo : Return CType(m_MemberInfo, System.Type)
        End Select
        Return Nothing
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Only the bare member name, for example WriteLine; a constructor gives its reflected name
        ' .ctor.
        Return m_MemberInfo.Name
    End Function

    Public Overrides Function IsProperty() As Boolean
        Return m_MemberInfo.MemberType = MemberTypes.Property
    End Function

    Public Overrides Function IsField() As Boolean
        Return m_MemberInfo.MemberType = MemberTypes.Field
    End Function

    Public Overrides Function IsVariable() As Boolean
        ' Only fields count as variables; properties answer IsProperty instead.
        Return m_MemberInfo.MemberType = MemberTypes.Field
    End Function

    Public Overrides Function DefaultPropertyName() As String
        ' Looks at the value's type, so for a property of type String this is String's default
        ' property name; a member with no value type gives "".
        Dim t As ExternalType = ExternalType.InstanceFor(ValueType())
        If t Is Nothing Then Return ""
        Return t.DefaultPropertyName()
    End Function

    Public Property Type() As IIdentifierDefinition Implements IIdentifierDefinition.Type
        Get
            ' Derived again from ValueType on each read through the shared ExternalType cache; the
            ' setter ignores assignments, so a member's type cannot be replaced.
            Return ExternalType.InstanceFor(ValueType())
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

    ''' <summary>
    ''' The parameters of a method, constructor or indexed property; Nothing for other members.
    ''' </summary>
    Public ReadOnly Property Arguments() As ArgumentDefinitionCollection Implements IIdentifierDefinition.Arguments
        Get
            ' Once m_Arguments is built it is returned directly. For fields and events pis stays
            ' Nothing, and Nothing is returned on every call without caching.
            If m_Arguments Is Nothing Then
                Dim pis() As ParameterInfo = Nothing
                If TypeOf m_MemberInfo Is MethodBase Then
                    pis = CType(m_MemberInfo, MethodBase).GetParameters()
                ElseIf TypeOf m_MemberInfo Is PropertyInfo Then
                    ' A property without index parameters gives an empty but non-Nothing
                    ' collection.
                    pis = CType(m_MemberInfo, PropertyInfo).GetIndexParameters()
                End If
                If pis Is Nothing Then Return Nothing
                m_Arguments = New ArgumentDefinitionCollection
                For Each pi As ParameterInfo In pis
                    m_Arguments.Add(New ArgumentDefinition(pi))
                Next
            End If
            Return m_Arguments
        End Get
    End Property

    ''' <summary>
    ''' Members of the value's type: "Console.Out.WriteLine" resolves WriteLine on Out's type.
    ''' </summary>
    Default Public ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean Implements IIdentifierDefinition.ResolveTerm
        Get
            Dim t As ExternalType = ExternalType.InstanceFor(ValueType())
            If t Is Nothing Then Return False
            ' Resolution moves to the value's type and False is passed in place of
            ' includeProtected, so protected members of that type are never found through a
            ' member.
            Return t.ResolveTerm(term, identifier, False)
        End Get
    End Property

    ''' <summary>
    ''' Declaring type and member name, e.g. "System.Console.WriteLine" ("..ctor" for a
    ''' constructor).
    ''' </summary>
    Public Function FullName() As String Implements IIdentifierDefinition.FullName
        ' TypeFullName joins nested types with "." and drops generic arity from the declaring
        ' type's name.
        Return ExternalType.TypeFullName(m_MemberInfo.DeclaringType) & "." & m_MemberInfo.Name
    End Function

    Public Function LogicalLine() As LogicalLine Implements IIdentifierDefinition.LogicalLine
        ' A member of a referenced assembly has no source line.
        Return Nothing
    End Function

    Public Function SystemType() As System.Type Implements IIdentifierDefinition.SystemType
        Return ValueType()
    End Function

    Public Function DefaultPropertyType() As IIdentifierDefinition Implements IIdentifierDefinition.DefaultPropertyType
        Dim t As ExternalType = ExternalType.InstanceFor(ValueType())
        If t Is Nothing Then Return Nothing
        Return t.DefaultPropertyType()
    End Function

    Public Function IsArgumentNameToken() As Boolean Implements IIdentifierDefinition.IsArgumentNameToken
        Return False
    End Function

    Public Function IsClassNameToken() As Boolean Implements IIdentifierDefinition.IsClassNameToken
        Return False
    End Function

    Public Function IsEnum() As Boolean Implements IIdentifierDefinition.IsEnum
        Dim t As System.Type = ValueType()
        Return t IsNot Nothing AndAlso t.IsEnum
    End Function

    Public Function IsEnumNameToken() As Boolean Implements IIdentifierDefinition.IsEnumNameToken
        Return False
    End Function

    Public Function IsExternalObject() As Boolean Implements IIdentifierDefinition.IsExternalObject
        Return True
    End Function

    Public Function IsMethod() As Boolean Implements IIdentifierDefinition.IsMethod
        ' Constructors count as methods here.
        Return m_MemberInfo.MemberType = MemberTypes.Method OrElse m_MemberInfo.MemberType = MemberTypes.Constructor
    End Function

    Public Function IsPropertyNameToken() As Boolean Implements IIdentifierDefinition.IsPropertyNameToken
        Return False
    End Function

    Public Function IsRoutineNameToken() As Boolean Implements IIdentifierDefinition.IsRoutineNameToken
        Return False
    End Function

    Public Function IsShared() As Boolean Implements IIdentifierDefinition.IsShared
        Select Case m_MemberInfo.MemberType
            ' Static-ness comes from the member itself or from an accessor. A property is judged
            ' by its first accessor and an event by its add method. A property with no accessors,
            ' or an event with no add method, counts as instance, and all other member kinds
            ' answer False.
            Case MemberTypes.Field : Return CType(m_MemberInfo, FieldInfo).IsStatic
            Case MemberTypes.Method, MemberTypes.Constructor : Return CType(m_MemberInfo, MethodBase).IsStatic
            Case MemberTypes.Property
                ' GetAccessors(True) includes non-public accessors, so a property whose only
                ' accessor is private is still judged.
                Dim acc() As MethodInfo = CType(m_MemberInfo, PropertyInfo).GetAccessors(True)
                Return acc.Length > 0 AndAlso acc(0).IsStatic
            Case MemberTypes.Event
                Dim add As MethodInfo = CType(m_MemberInfo, EventInfo).GetAddMethod(True)
                Return add IsNot Nothing AndAlso add.IsStatic
        End Select
        Return False
    End Function

    Public Function IsStruct() As Boolean Implements IIdentifierDefinition.IsStruct
        Return False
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
        Return False
    End Function

    Public Function IsVariableNameToken() As Boolean Implements IIdentifierDefinition.IsVariableNameToken
        Return False
    End Function

End Class
