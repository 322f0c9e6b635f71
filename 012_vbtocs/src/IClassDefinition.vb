''' <summary>
''' A class, structure or external type: what the converter asks about a type that identifiers
''' resolve through.
''' </summary>
Public Interface IClassDefinition
    Inherits IIdentifierDefinition

    ReadOnly Property Self() As VBConverterObject
    ReadOnly Property Superclass() As IClassDefinition
    ReadOnly Property IsArray() As Boolean
    ReadOnly Property ModuleName() As String
    ReadOnly Property MemberNames() As Hashtable

    Function Description() As String
    Function Constructors() As SameNamedMethods
    Function ImplementsCollectionInterface() As Boolean
    Function InitializeComponentSubLine() As SubLine
    Function IsDefaultProperty() As Boolean
    Function IsIndexable() As Boolean
    Function IsTypeDefinition() As Boolean
    Function IsTypeWithDefaultProperty() As Boolean
    Function TargetLanguageEventHandler(ByVal delegateTokens As DelegateTokenCollection, Optional ByVal qualifier As String = "", Optional ByVal simplifyEventHandler As Boolean = True) As String

End Interface
