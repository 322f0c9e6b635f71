''' <summary>
''' Base of For and For Each loops; Exit For leaves them.
''' </summary>
Public MustInherit Class ForLineAbstract
    Inherits AggregateLogicalLine

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsForLineAbstract() As Boolean
        Return True
    End Function

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitForLine
    End Function

    ''' <summary>
    ''' The loop variable as declared in C#: "int i" for "i As Integer", else just its name (a
    ''' variable declared before the loop).
    ''' </summary>
    Protected Function LoopVariableToTargetLanguage(ByVal nameIndex As Integer, ByVal endIndex As Integer, ByVal declareWhenUntyped As Boolean) As String
        Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
        Dim name As String = Token(nameIndex).ToTargetLanguage("")
        If asIndex <> -1 AndAlso asIndex <= endIndex Then
            Return TokensToTargetLanguage(NextLogicalTokenIndex(asIndex), endIndex) & " " & name
        End If
        If declareWhenUntyped Then Return "var " & name
        Return name
    End Function

End Class
