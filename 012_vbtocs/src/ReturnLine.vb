''' <summary>
''' Return [value]: "return [value];".
''' </summary>
Public Class ReturnLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsReturnLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("RETURN")
        End Get
    End Property

    ''' <summary>
    ''' A Return leaves the routine, so a Case block ending with one needs nothing more to terminate
    ''' it.
    ''' </summary>
    Public Overrides Function IsValidCaseBlockTerminationLine() As Boolean
        Return True
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        ' A bare Return, with no value, becomes "return;".
        If i = -1 Then Return "return;"
        Dim value As String = TokensToTargetLanguage(i, LastLogicalTokenIndex())
        ' An Object value returned from a typed function: VB converts it at run time.
        If ModExpressionTypes.IsObjectExpression(Me, i, LastLogicalTokenIndex()) Then
            Dim r As RoutineLineAbstract = ContainingRoutineLine()
            If r IsNot Nothing AndAlso r.IsFunctionLine Then value = ModExpressionTypes.ConvertFromObject(value, r.ReturnTypeString())
        End If
        Return "return " & value & ";"
    End Function

End Class
