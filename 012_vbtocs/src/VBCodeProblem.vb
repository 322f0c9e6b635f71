' Abstract base for conversion problems reported through IProblem. Subclasses must supply
' Severity. Until overridden, the line number is 0, the project name, file name and line text are
' empty strings, and IsActive is True.
Imports System
Imports System.CodeDom

Public MustInherit Class VBCodeProblem
	Inherits VBConverterObject
	Implements IProblem

	Protected Sub New()
	End Sub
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

	Public Overridable Function IsActive() As Boolean Implements IProblem.IsActive
		Return True
	End Function

End Class
