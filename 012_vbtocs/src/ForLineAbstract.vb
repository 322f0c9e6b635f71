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
    ''' The variable the loop declares ("For i As Integer = ...", "For Each s As String In ..."),
    ''' Nothing when the loop uses a variable declared elsewhere.
    ''' </summary>
    Public LoopVariable As VariableDefinition

    ''' <summary>
    ''' A loop variable declared with As is a local of the loop: defined here so that the names
    ''' in the loop resolve to it (its type gives their members).
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        Dim nameIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If WordAt(nameIndex) = "EACH" Then nameIndex = NextLogicalTokenIndex(nameIndex)
        If nameIndex = -1 Then Return True
        Dim asIndex As Integer = NextLogicalTokenIndex(nameIndex)
        If asIndex = -1 OrElse WordAt(asIndex) <> "AS" Then Return True
        ' The declaration ends before "=" (For) or "In" (For Each).
        Dim endIndex As Integer = -1
        For i As Integer = asIndex + 1 To LastLogicalTokenIndex()
            If Token(i).IsEqualsToken OrElse Token(i).Value = "=" OrElse WordAt(i) = "IN" Then
                endIndex = i - 1
                Exit For
            End If
        Next
        If endIndex <= asIndex Then Return True
        Dim defs As New VariableDefinitionCollection(Me, nameIndex, endIndex)
        If defs.ContentsCount > 0 Then LoopVariable = CType(defs.Contents(0), VariableDefinition)
        Return True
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
