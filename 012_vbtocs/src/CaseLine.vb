''' <summary>
''' "Case values" / "Case Else" inside a Select: "case v:" labels ("default:") with the block in
''' braces, or an if / else if / else block when the Select became if statements. Each Case is a
''' child of its Select.
''' </summary>
Public Class CaseLine
    Inherits AggregateLogicalLine

    Private m_ContainingSelectLine As SelectLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        ' The block of the Case before ends here.
        If Parent IsNot Nothing AndAlso Parent.IsCaseLine Then
            Parent.IsClosed = True
            Parent = Parent.Parent
        End If
        If Parent IsNot Nothing AndAlso Parent.IsSelectLine Then m_ContainingSelectLine = CType(Parent, SelectLine)
    End Sub

    Public Overrides Function IsCaseLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("CASE")
        End Get
    End Property

    Public Shadows Property ContainingSelectLine() As SelectLine
        Get
            If m_ContainingSelectLine Is Nothing AndAlso Parent IsNot Nothing AndAlso Parent.IsSelectLine Then m_ContainingSelectLine = CType(Parent, SelectLine)
            Return m_ContainingSelectLine
        End Get
        Set(ByVal value As SelectLine)
            If value IsNot Nothing Then m_ContainingSelectLine = value
        End Set
    End Property

    Public Function IsCaseElse() As Boolean
        Return WordAt(NextLogicalTokenIndex(FirstStatementTokenIndex())) = "ELSE"
    End Function

    Public Overrides Function IsExitableLine() As Boolean
        Return True
    End Function

    Public Overrides Function CanBeExitedBy(ByVal l As ExitAggregrateLine) As Boolean
        Return l.IsExitSelectLine
    End Function

    ''' <summary>
    ''' The token ranges of the comma-separated clauses after Case.
    ''' </summary>
    Private Function Clauses() As List(Of Integer())
        Dim result As New List(Of Integer())
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim start As Integer = i
        Dim depth As Integer = 0
        Dim last As Integer = LastLogicalTokenIndex()
        While i <> -1 AndAlso i <= last
            Dim t As Token = Token(i)
            If t.IsLeftParenToken Then depth += 1
            If t.IsRightParenToken Then depth -= 1
            If depth = 0 AndAlso t.IsCommaToken Then
                result.Add(New Integer() {start, i - 1})
                start = NextLogicalTokenIndex(i)
            End If
            i = NextLogicalTokenIndex(i)
        End While
        If start <> -1 AndAlso start <= last Then result.Add(New Integer() {start, last})
        Return result
    End Function

    ''' <summary>
    ''' True when every clause is a C# case constant: a literal, a negative number or a dotted
    ''' name starting with a capital letter (an enum member or a constant).
    ''' </summary>
    Public Function IsSwitchLabel() As Boolean
        If IsCaseElse() Then Return True
        For Each c As Integer() In Clauses()
            Dim n As Integer = 0
            For k As Integer = c(0) To c(1)
                If TokenCollection.IsLogical(Token(k)) Then n += 1
            Next
            Dim t As Token = Token(c(0))
            If n = 2 AndAlso t.Value = "-" Then Continue For
            If n <> 1 Then Return False
            Dim v As String = t.Value
            If v.StartsWith("""") OrElse Char.IsDigit(v.Chars(0)) OrElse v.StartsWith("&") Then Continue For
            If t.IsBooleanValueToken Then Continue For
            If v.Contains(".") Then Continue For
            Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' The condition of the clauses for the if chain: "x == 1 || (x &gt;= 2 &amp;&amp; x &lt;= 5) || x &gt; 9".
    ''' </summary>
    Private Function ConditionToTargetLanguage(ByVal expression As String) As String
        Dim parts As New List(Of String)
        Dim isString As Boolean = IsStringSelect()
        For Each c As Integer() In Clauses()
            Dim toIndex As Integer = IndexOfWord("TO", c(0))
            If toIndex <> -1 AndAlso toIndex > c(1) Then toIndex = -1
            If WordAt(c(0)) = "IS" Then
                Dim op As Integer = NextLogicalTokenIndex(c(0))
                Dim opText As String = Token(op).Value
                Select Case opText
                    Case "=" : opText = "=="
                    Case "<>" : opText = "!="
                End Select
                parts.Add(Comparison(expression, opText, TokensToTargetLanguage(NextLogicalTokenIndex(op), c(1)), isString))
            ElseIf toIndex <> -1 Then
                parts.Add("(" & Comparison(expression, ">=", TokensToTargetLanguage(c(0), toIndex - 1), isString) & " && " & Comparison(expression, "<=", TokensToTargetLanguage(toIndex + 1, c(1)), isString) & ")")
            Else
                Dim value As String = TokensToTargetLanguage(c(0), c(1))
                If expression = "true" Then
                    ' "Select Case True": each Case is a condition of its own.
                    parts.Add("(" & value & ")")
                ElseIf expression = "false" Then
                    parts.Add("!(" & value & ")")
                Else
                    If HasOperator(c(0), c(1)) Then value = "(" & value & ")"
                    parts.Add(expression & " == " & value)
                End If
            End If
        Next
        Return String.Join(" || ", parts.ToArray())
    End Function

    ''' <summary>
    ''' "a op b"; strings are ordered with string.CompareOrdinal (Option Compare Binary), as C#
    ''' has no &lt; or &gt; for them.
    ''' </summary>
    Private Shared Function Comparison(ByVal expression As String, ByVal op As String, ByVal value As String, ByVal isString As Boolean) As String
        If isString AndAlso op <> "==" AndAlso op <> "!=" Then Return "string.CompareOrdinal(" & expression & ", " & value & ") " & op & " 0"
        Return expression & " " & op & " " & value
    End Function

    ''' <summary>
    ''' True when the tokens first..last hold an operator outside parentheses, so that their C#
    ''' text needs parentheses next to "==".
    ''' </summary>
    Private Function HasOperator(ByVal first As Integer, ByVal last As Integer) As Boolean
        Dim depth As Integer = 0
        For k As Integer = first To last
            Dim t As Token = Token(k)
            If t Is Nothing OrElse Not IsLogical(t) Then Continue For
            If t.IsLeftParenToken Then
                depth += 1
            ElseIf t.IsRightParenToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso k > first AndAlso (t.IsComparisonOperator OrElse t.IsLogicalOperator OrElse t.IsMathematicalOperatorToken OrElse t.IsConcatenationToken OrElse t.IsAdditionToken OrElse t.IsSubtractionToken) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when the Select tests a String: a clause holds a string literal, or the tested
    ''' expression is of type String.
    ''' </summary>
    Private Function IsStringSelect() As Boolean
        For Each c As Integer() In Clauses()
            For k As Integer = c(0) To c(1)
                If Token(k) IsNot Nothing AndAlso Token(k).IsStringToken Then Return True
            Next
        Next
        Dim sl As SelectLine = ContainingSelectLine
        If sl Is Nothing Then Return False
        Return sl.ExpressionTypeToTargetLanguage() = "string"
    End Function

    ''' <summary>
    ''' "break;" when the statements before line (a Case or End Select) can fall into it, else "".
    ''' </summary>
    Public Shared Function BreakBefore(ByVal line As LogicalLine) As String
        Dim prev As LogicalLine = line.PreviousSigificantLine()
        If prev Is Nothing OrElse prev.IsSelectLine OrElse prev.IsCaseLine Then Return ""
        If prev.IsValidCaseBlockTerminationLine Then Return ""
        Return "break;"
    End Function

    Private Function IsFirstCase() As Boolean
        Dim sl As SelectLine = ContainingSelectLine
        If sl Is Nothing Then Return True
        Dim cases As ArrayList = sl.CaseLines()
        Return cases.Count = 0 OrElse cases(0) Is Me
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sl As SelectLine = ContainingSelectLine
        Dim sb As New System.Text.StringBuilder
        If sl IsNot Nothing AndAlso sl.ChangeToIfStatements Then
            If Not IsFirstCase() Then sb.Append("}" & vbCrLf & "else ")
            If IsCaseElse() Then
                If IsFirstCase() Then Return "if (true)"
                sb.Length -= 1
                Return sb.ToString()
            End If
            sb.Append("if (" & ConditionToTargetLanguage(sl.ExpressionToTargetLanguage()) & ")")
            Return sb.ToString()
        End If
        If Not IsFirstCase() Then
            Dim b As String = BreakBefore(Me)
            If b <> "" Then sb.Append(b & vbCrLf)
            sb.Append("}" & vbCrLf)
        End If
        If IsCaseElse() Then
            sb.Append("default:")
        Else
            Dim first As Boolean = True
            For Each c As Integer() In Clauses()
                If Not first Then sb.Append(vbCrLf)
                first = False
                sb.Append("case " & TokensToTargetLanguage(c(0), c(1)) & ":")
            Next
        End If
        Return sb.ToString()
    End Function

End Class
