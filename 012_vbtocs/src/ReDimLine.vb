''' <summary>
''' "ReDim [Preserve] a(n[, m])": "a = new T[n + 1, m + 1];", with Preserve
''' "System.Array.Resize(ref a, n + 1);". T comes from the array's declaration.
''' </summary>
Public Class ReDimLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("REDIM")
        End Get
    End Property

    ''' <summary>
    ''' The element type of the array named name, from the nearest declaration in the routine or
    ''' the enclosing types ("object" when none is found).
    ''' </summary>
    Private Function ElementType(ByVal name As String) As String
        ' Searches the enclosing lines in the order ContainingLines yields them, so the first
        ' declaration found with a matching name and a type wins.
        For Each l As LogicalLine In ContainingLines()
            If Not l.IsAggregateLogicalLine Then Continue For
            For Each dl As LogicalLine In CType(l, AggregateLogicalLine).LogicalLines.Contents
                If Not dl.IsVariableConstantDeclarationLine Then Continue For
                Dim vcdl As VariableConstantDeclarationLine = CType(dl, VariableConstantDeclarationLine)
                If vcdl.Definitions Is Nothing Then Continue For
                For Each d As VariableConstantDefinition In vcdl.Definitions.Contents
                    ' The names are compared in upper case, so "ReDim ARR(5)" finds "Dim arr() As
                    ' Integer".
                    If d.Name IsNot Nothing AndAlso d.Name.Value.ToUpper = name.ToUpper AndAlso d.Type IsNot Nothing Then
                        Dim t As String = d.Type.ToTargetLanguage("")
                        Dim b As Integer = t.IndexOf("["c)
                        ' This keeps only the element type, so "int[]" and "int[,]" both become
                        ' "int". Because the test is b > 0, a type string that starts with "[" is
                        ' returned whole.
                        If b > 0 Then t = t.Substring(0, b)
                        Return t
                    End If
                Next
            Next
            ' The search stops after the first type or module line, so declarations in types
            ' further out are never consulted.
            If l.IsTypeLine OrElse l.IsModuleLine Then Exit For
        Next
        Return "object"
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' Skips the ReDim keyword; the next logical token is either Preserve or the first array
        ' name.
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim preserve As Boolean = (WordAt(i) = "PRESERVE")
        If preserve Then i = NextLogicalTokenIndex(i)
        Dim sb As New System.Text.StringBuilder
        ' Each pass handles one clause of a list such as "ReDim a(5), b(2, 3)". The loop stops
        ' early when a name is not followed by "(" or the "(" has no matching ")".
        While i <> -1
            Dim nameIndex As Integer = i
            Dim lp As Integer = NextLogicalTokenIndex(nameIndex)
            If lp = -1 OrElse Not Token(lp).IsLeftParenToken Then Exit While
            Dim rp As RightParenToken = CType(Token(lp), LeftParenToken).MatchingRightParenToken
            If rp Is Nothing Then Exit While
            ' The upper bounds, each one more for the C# length.
            Dim bounds As New List(Of String)
            Dim start As Integer = NextLogicalTokenIndex(lp)
            ' Commas count as bound separators only at depth 0, so "a(f(1, 2), 3)" gives two
            ' bounds, not three.
            Dim depth As Integer = 0
            Dim k As Integer = start
            While k <> -1 AndAlso k < rp.LogicalLineIndex
                If Token(k).IsLeftParenToken Then depth += 1
                If Token(k).IsRightParenToken Then depth -= 1
                If depth = 0 AndAlso Token(k).IsCommaToken Then
                    bounds.Add(UpperBoundToLength(start, k - 1))
                    start = NextLogicalTokenIndex(k)
                End If
                k = NextLogicalTokenIndex(k)
            End While
            ' The final bound runs up to the token before ")". Even "a()" adds one entry here,
            ' built from an empty range.
            bounds.Add(UpperBoundToLength(start, rp.LogicalLineIndex - 1))
            Dim name As String = TokensToTargetLanguage(nameIndex, nameIndex)
            If sb.Length > 0 Then sb.Append(vbCrLf)
            ' With one dimension, Preserve maps directly: "ReDim Preserve a(9)" becomes
            ' "System.Array.Resize(ref a, 10);".
            If preserve AndAlso bounds.Count = 1 Then
                sb.Append("System.Array.Resize(ref " & name & ", " & bounds(0) & ");")
            ElseIf preserve Then
                ' Only the last bound may change: each run of elements along it is copied into the
                ' new array (C# has no Array.Resize for more than one dimension).
                Dim tmp As String = "redimTemp" & LineNumber.ToString()
                Dim last As Integer = bounds.Count - 1
                ' The temporary array has rank bounds.Count, since New String(","c, last) writes
                ' last commas; with two bounds the type is written "T[,]".
                sb.Append(ElementType(Token(nameIndex).Value) & "[" & New String(","c, last) & "] " & tmp & " = new " & ElementType(Token(nameIndex).Value) & "[" & String.Join(", ", bounds.ToArray()) & "];" & vbCrLf)
                sb.Append("if (" & name & " != null)" & vbCrLf & "{" & vbCrLf)
                ' The row count is Length / GetLength(last): an old 3 x 4 array gives 12 / 4 = 3
                ' rows, each contiguous in memory.
                sb.Append("for (int redimRow = 0; redimRow < " & name & ".Length / " & name & ".GetLength(" & last & "); redimRow++)" & vbCrLf & "{" & vbCrLf)
                ' Each row copies only the shorter of the old and new last-dimension lengths.
                ' Growing 3 x 4 to 3 x 6 copies 4 elements per row, and the rest keep T's default
                ' value.
                sb.Append("System.Array.Copy(" & name & ", redimRow * " & name & ".GetLength(" & last & "), " & tmp & ", redimRow * " & tmp & ".GetLength(" & last & "), System.Math.Min(" & name & ".GetLength(" & last & "), " & tmp & ".GetLength(" & last & ")));" & vbCrLf)
                sb.Append("}" & vbCrLf & "}" & vbCrLf)
                sb.Append(name & " = " & tmp & ";")
            Else
                ' Without Preserve, "ReDim a(n, 4)" for an Integer array becomes "a = new int[n +
                ' 1, 5];".
                sb.Append(name & " = new " & ElementType(Token(nameIndex).Value) & "[" & String.Join(", ", bounds.ToArray()) & "];")
            End If
            ' Moves past ")" and, when a comma separates the clauses, past it too, so i lands on
            ' the next array name.
            i = NextLogicalTokenIndex(rp.LogicalLineIndex)
            If i <> -1 AndAlso Token(i).IsCommaToken Then i = NextLogicalTokenIndex(i)
        End While
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' VB gives the upper bound, C# the length: "n" becomes "n + 1", a literal 9 becomes 10.
    ''' </summary>
    Private Function UpperBoundToLength(ByVal startIndex As Integer, ByVal endIndex As Integer) As String
        ' With "0 To n", only the part after To is used. The check toIndex <= endIndex stops a To
        ' from a later bound being picked up.
        Dim toIndex As Integer = IndexOfWord("TO", startIndex)
        If toIndex <> -1 AndAlso toIndex <= endIndex Then startIndex = NextLogicalTokenIndex(toIndex)
        Dim s As String = TokensToTargetLanguage(startIndex, endIndex)
        Dim n As Integer
        ' A plain integer literal is folded: "9" gives "10". Any other expression gets " + 1"
        ' appended, so "n - 1" gives "n - 1 + 1".
        If Integer.TryParse(s, n) Then Return (n + 1).ToString()
        Return s & " + 1"
    End Function

End Class
