''' <summary>
''' GoTo label: "goto label;".
''' </summary>
Public Class GotoLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsGotoLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("GOTO") OrElse u.StartsWithWords("GO", "TO")
        End Get
    End Property

    Public Function LabelName() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return ""
        Dim lbl As String = Token(i).Value
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r IsNot Nothing Then lbl = r.ConvertNumberedLabel(lbl)
        Return lbl
    End Function

    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "goto " & LabelName() & ";"
    End Function

End Class
