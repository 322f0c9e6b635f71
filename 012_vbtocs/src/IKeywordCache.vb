''' <summary>
''' Index from an upper-cased name (namespace, type, or namespace-qualified type) to the assembly
''' references that define it.
''' </summary>
Public Interface IKeywordCache
    Function Contains(ByVal keyword As String) As Boolean
    Function GetAssemblyRefrences(ByVal keyword As String) As ArrayList
    Sub PopulateFrom(ByVal pr As VBProjectFile)
End Interface
