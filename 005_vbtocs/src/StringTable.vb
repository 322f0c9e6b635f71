''' <summary>
''' Stands for the program's table of hidden strings. The program's hidden strings stay hidden:
''' every member returns the id it is given, as text, and never the string behind it.
''' </summary>
Public Module StringTable

    Public Function GetString(ByVal id As Integer) As String
        Return CStr(id)
    End Function

    Public Function GetText(ByVal id As Integer) As String
        Return CStr(id)
    End Function

    Public Function ahu(ByVal id As Integer) As String
        Return CStr(id)
    End Function

End Module
