''' <summary>
''' "Imports X" or "Imports A = X": each name becomes one of the file's ImportDefinitions, which
''' the file writes as using directives at its top; the line itself writes nothing.
''' </summary>
Public Class ImportsLine
    Inherits NonAggregateLogicalLine

    ''' <summary>
    ''' One ImportDefinition per clause that Parse keeps, carrying the clause's name, its alias
    ''' (Nothing when none) and this line; XML namespace clauses get none.
    ''' </summary>
    Public ImportDefinitions As ArrayList

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The loop reads ImportDefinitions straight after the base constructor, so it expects Parse to
    ''' have filled the list by then; with no file, the definitions stay on this line only.
    ''' </summary>
    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f Is Nothing Then Return
        ' Copies each definition to the file, which writes its using directives from its own list.
        For Each d As ImportDefinition In ImportDefinitions
            f.ImportDefinitions.Add(d)
        Next
    End Sub

    Public Overrides Function IsImportsLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("IMPORTS")
        End Get
    End Property

    ''' <summary>
    ''' Reads the comma-separated clauses; XML namespace imports ("&lt;xmlns...&gt;") have no C#
    ''' counterpart and are left out.
    ''' </summary>
    Protected Overrides Function Parse() As Boolean
        ImportDefinitions = New ArrayList
        ' Clauses start at the token after the Imports keyword.
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim clauseStart As Integer = i
        ' Each pass takes one clause, from clauseStart up to the token before the next comma;
        ' "Imports A, B = C.D" gives the clauses "A" and "B = C.D".
        While clauseStart <> -1
            Dim clauseEnd As Integer = clauseStart
            Dim j As Integer = clauseStart
            While j <> -1 AndAlso Not Token(j).IsCommaToken
                clauseEnd = j
                j = NextLogicalTokenIndex(j)
            End While
            AddClause(clauseStart, clauseEnd)
            If j = -1 Then Exit While
            ' After a trailing comma this is -1, so the loop ends.
            clauseStart = NextLogicalTokenIndex(j)
        End While
        ' False when every clause was an XML import or was empty.
        Return ImportDefinitions.Count > 0
    End Function

    Private Sub AddClause(ByVal startIndex As Integer, ByVal endIndex As Integer)
        If Token(startIndex).Value.StartsWith("<") Then Return
        Dim aliasName As String = Nothing
        Dim nameStart As Integer = startIndex
        Dim eq As Integer = NextLogicalTokenIndex(startIndex)
        ' An alias needs "=" as the clause's second token: for "B = C.D", aliasName is "B" and the
        ' name starts at "C".
        If eq <> -1 AndAlso eq <= endIndex AndAlso Token(eq).IsEqualsToken Then
            aliasName = Token(startIndex).Value
            nameStart = NextLogicalTokenIndex(eq)
        End If
        ' "Imports A =" with nothing after the "=" adds nothing.
        If nameStart = -1 OrElse nameStart > endIndex Then Return
        Dim sb As New System.Text.StringBuilder
        ' Only logical tokens are joined, with no separators, so "C . D" gives "C.D".
        For k As Integer = nameStart To endIndex
            If TokenCollection.IsLogical(Token(k)) Then sb.Append(Token(k).Value)
        Next
        ImportDefinitions.Add(New ImportDefinition(sb.ToString(), aliasName, Me))
    End Sub

    Public Overrides ReadOnly Property ShouldConvertToTargetLanguage() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return ""
    End Function

End Class
