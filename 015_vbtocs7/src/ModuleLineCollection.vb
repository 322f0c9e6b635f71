''' <summary>
''' Logical-line collection type returned by NamespaceLineCollection.Modules, which creates one on
''' first read.
''' </summary>
Public NotInheritable Class ModuleLineCollection
    Inherits LogicalLineCollection
End Class
