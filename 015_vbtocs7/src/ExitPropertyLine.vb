''' <summary>
''' Exit Property written as a return, carrying a value only inside a property getter.
''' </summary>
Public NotInheritable Class ExitPropertyLine
    Inherits ExitRoutineLine


    Public Sub New()
    End Sub

    Public Sub New(ul As UndefinedLine)
        MyBase.New(ul)
        Return
    End Sub

    Public Overrides Function IsExitPropertyLine() As Boolean
        Return True
    End Function

    Public Overrides Function GeneratedLabel() As String
        ShouldntGetHere()
        Return "endOfProperty:"
    End Function
    Public Overrides Function ToTargetLanguage(Optional qualifier As String = "") As String
        Dim assign_line As LogicalLine = PreviousSigificantLine()
        ' Nothing is emitted when the preceding significant line already converts to a return
        ' statement.
        If assign_line IsNot Nothing AndAlso assign_line.IsAssignmentLine AndAlso CType(assign_line, AssignmentLine).ToTargetLanguage("") Like "return *" Then Return ""

        Dim r As PropertyGetLine = ContainingPropertyGetLine()
        If r IsNot Nothing Then
            ' Inside a Get, returnValue is returned when generated, else the default for the
            ' property's type; elsewhere a bare return.
            If r.GenerateReturnVariable AndAlso r.GenerationNecessary Then Return "return returnValue;"
            Dim tcs As String = r.ContainingPropertyLine.Type.ToTargetLanguage("")
            Return "return " & DefaultValueForType(tcs, Nothing, Nothing) & ";"
        End If
        Return "return;"
    End Function
End Class
