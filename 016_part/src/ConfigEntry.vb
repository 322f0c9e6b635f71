''' <summary>
''' Pairs a key with a value, both preset from aj.le calls whenever an instance is created.
''' </summary>
Public NotInheritable Class ConfigEntry
    Public Key As String = aj.le(920645590)
    Public Value As String = aj.le(920645596)
End Class
