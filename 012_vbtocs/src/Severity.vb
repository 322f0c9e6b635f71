''' <summary>
''' Severity of a problem; the values are the ids of the ProblemSeverity rows.
''' </summary>
Public Enum Severity As Integer
    Critical = 1
    High = 2
    Medium = 3
    Low = 4
End Enum
