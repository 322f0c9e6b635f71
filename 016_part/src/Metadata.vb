''' <summary>
''' Groups a title, a description and a Hashtable of attributes, all Nothing until assigned.
''' </summary>
Public NotInheritable Class Metadata
    Public Title As String
    Public Description As String
    Public Attributes As Hashtable
End Class
