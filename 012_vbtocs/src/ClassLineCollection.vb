''' <summary>
''' The Class lines registered under one namespace (NamespaceLineCollection.Classes).
''' </summary>
Public NotInheritable Class ClassLineCollection
    Inherits LogicalLineCollection

    Public Sub New()
        MyBase.New()
    End Sub

End Class
