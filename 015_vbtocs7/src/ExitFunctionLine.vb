''' <summary>
''' Exit Function written as a C# return that carries the function's result.
''' </summary>
Public NotInheritable Class ExitFunctionLine
    Inherits ExitRoutineLine


    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub
    Public Overrides Function IsExitFunctionLine() As Boolean
        Return True
    End Function
    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Dim assign_line As LogicalLine = PreviousSigificantLine()
        ' Nothing is emitted when the preceding significant line already converts to a "return
        ' ..." statement.
        If assign_line IsNot Nothing AndAlso assign_line.IsAssignmentLine AndAlso CType(assign_line, AssignmentLine).ToTargetLanguage("") Like "return *" Then Return ""
        Dim r As RoutineLineAbstract = ContainingRoutineLine()
        If r.IsFunctionLine Then
            Dim fr As FunctionLine = CType(r, FunctionLine)
            ' A generated returnValue variable is returned when needed; otherwise the default
            ' value of the declared return type.
            If fr.GenerateReturnVariable AndAlso fr.GenerationNecessary Then Return "return returnValue;"
            Dim tcs As String = fr.ReturnTypeString()
            Return "return " & DefaultValueForType(tcs, Nothing, Nothing) & ";"
        End If
        Return "return;"
    End Function

    Public Overrides Function GeneratedLabel() As String
        ' Not reached, since IsComplexExit is False for routine exits and GeneratedLabel is only
        ' used for complex exits.
        ShouldntGetHere()
        Return "endOfFunction:"
    End Function
End Class
