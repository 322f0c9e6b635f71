''' <summary>
''' Carries two public strings, each filled by a StringDecoder.Decode call.
''' </summary>
Public NotInheritable Class LookupPair
    Public _first As String = StringDecoder.Decode(-47606692)
    Public _second As String = StringDecoder.Decode(-47606698)
End Class
