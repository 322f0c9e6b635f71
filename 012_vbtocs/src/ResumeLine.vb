''' <summary>
''' Resume [Next | label].
''' </summary>
Public Class ResumeLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsResumeLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("RESUME")
        End Get
    End Property

    ''' <summary>
    ''' The label of "Resume label" ("" for Resume and Resume Next).
    ''' </summary>
    Public Function LabelName() As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 OrElse WordAt(i) = "NEXT" Then Return ""
        Return Token(i).Value
    End Function

    Public Function IsResumeNext() As Boolean
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Return i <> -1 AndAlso WordAt(i) = "NEXT"
    End Function

    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return LabelName() <> ""
    End Function

    ''' <summary>
    ''' "Resume label" leaves the handler for the label: "goto label;". Resume and Resume Next
    ''' have no C# equivalent.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim lbl As String = LabelName()
        If lbl = "" Then Return "// LorneRex Note: " & Text.Trim & " has no C# equivalent."
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r IsNot Nothing Then lbl = r.ConvertNumberedLabel(lbl)
        Return "goto " & lbl & ";"
    End Function

End Class
