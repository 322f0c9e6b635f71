' Implicit values count from zero, so reordering members renumbers them.
#Region " ActionList Enumeration "

Public Enum ActionList
    ConvertAgain
    DontConvert
    ShowPrevious
End Enum

#End Region

#Region " InitialView Enumeration "

Public Enum InitialView
    Files
    Problems
    Notes
    Errors
End Enum

#End Region
