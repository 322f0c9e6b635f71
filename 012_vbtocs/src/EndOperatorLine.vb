''' <summary>
''' End Operator: closes the operator body.
''' </summary>
Public Class EndOperatorLine
    Inherits EndRoutineLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches "End Operator". Through EndRoutineLineAbstract it shares that class's lambda
            ' check in FindStartingLine and its ToTargetLanguage.
            Return u.StartsWithWords("END", "OPERATOR")
        End Get
    End Property

End Class
