''' <summary>
''' What every converter object offers to code that holds it through an interface: its target
''' text and the few questions asked of any definition.
''' </summary>
Public Interface IVBConverterObject

    Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String

    Function IsProperty() As Boolean
    Function IsVariable() As Boolean
    Function IsField() As Boolean
    Function DefaultPropertyName() As String

End Interface
