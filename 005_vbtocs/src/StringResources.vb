''' <summary>
''' Stands for the program's hidden string resources. The program's hidden strings stay hidden:
''' every member returns the id it is given, as text, and never the string behind it.
''' </summary>
Public Module StringResources

    Public Function GetString(ByVal id As Integer) As String
        Return CStr(id)
    End Function

    Public Function ahu(ByVal id As Integer) As String
        Return CStr(id)
    End Function

End Module
