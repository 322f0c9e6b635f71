''' <summary>
''' Groups two name strings with a Hashtable, none initialized at creation.
''' </summary>
Public NotInheritable Class ResourceMap
    Public _keyName As String
    Public _valueName As String
    Public _table As Hashtable
End Class
