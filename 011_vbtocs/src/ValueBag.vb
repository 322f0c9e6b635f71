''' <summary>
''' A plain container holding a string key, a string value and a Hashtable of items, all public and
''' Nothing until assigned.
''' </summary>
Public Class ValueBag
    Public Key As String
    Public Value As String
    Public Items As System.Collections.Hashtable
End Class
