''' <summary>
''' Anything an identifier can resolve to: a defining token of the project, a type or member of a
''' referenced assembly, or a declaration line.
''' </summary>
Public Interface IIdentifierDefinition
    Inherits IVBConverterObject

    Property Type() As IIdentifierDefinition
    Property Terms() As TermCollection
    ReadOnly Property Arguments() As ArgumentDefinitionCollection

    Default ReadOnly Property ResolveTerm(ByVal term As Term, Optional ByVal identifier As String = "", Optional ByVal includeProtected As Boolean = False) As Boolean

    Function FullName() As String
    Function LogicalLine() As LogicalLine
    Function SystemType() As System.Type
    Function DefaultPropertyType() As IIdentifierDefinition

    Function IsArgumentNameToken() As Boolean
    Function IsClassNameToken() As Boolean
    Function IsEnum() As Boolean
    Function IsEnumNameToken() As Boolean
    Function IsExternalObject() As Boolean
    Function IsMethod() As Boolean
    Function IsPropertyNameToken() As Boolean
    Function IsRoutineNameToken() As Boolean
    Function IsShared() As Boolean
    Function IsStruct() As Boolean
    Function IsSubNameToken() As Boolean
    Function IsTokenDefinition() As Boolean
    Function IsTypeNameToken() As Boolean
    Function IsUnknown() As Boolean
    Function IsVariableNameToken() As Boolean

End Interface
