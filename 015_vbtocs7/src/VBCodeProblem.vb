''' <summary>
''' Abstract base for converter problems reported through IProblem: each subclass must supply
''' Severity, while line number, project, file and line text default to 0 or empty strings, and the
''' problem counts as active unless overridden.
''' </summary>
Public MustInherit Class VBCodeProblem : Inherits VBConverterObject : Implements IProblem
    Public MustOverride Function Severity() As Severity Implements IProblem.Severity
    Public Overridable Function LineNbr() As Integer Implements IProblem.LineNbr
        Return 0
    End Function
    Public Overridable Function ProjectName() As String Implements IProblem.ProjectName
        Return ""
    End Function

    Public Overridable Function FileName() As String Implements IProblem.FileName
        Return ""
    End Function

    Public Overridable Function LineText() As String Implements IProblem.LineText
        Return ""
    End Function
    ''' <summary>
    ''' A subclass can override this to return False, which marks its problem as inactive.
    ''' </summary>
    Public Overridable Function IsActive() As Boolean Implements IProblem.IsActive
        Return True
    End Function
End Class
