''' <summary>
''' Initializer tokens owned by a VariableDefinition: either empty with only the definition set, or
''' a token range passed to the base constructor.
''' </summary>
Public NotInheritable Class VariableInitializerTokenCollection : Inherits VariableConstantInitializerTokenCollection

    Public Sub New(ByVal definition As VariableDefinition)
        Me.Definition = definition
    End Sub
    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer, ByVal definition As VariableDefinition)
        MyBase.New(tokenCollection, startIndex, endIndex, definition)
    End Sub

End Class
