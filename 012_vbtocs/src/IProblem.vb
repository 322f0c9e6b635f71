Public Interface IProblem
    Function Severity() As Severity
    Function LineNbr() As Integer
    Function ProjectName() As String
    Function FileName() As String
    Function LineText() As String
    Function IsActive() As Boolean
End Interface
