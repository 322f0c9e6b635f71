''' <summary>
''' Using: "using (...)".
''' </summary>
Public Class UsingLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsUsingLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A line that starts with the word Using is made into this class.
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("USING")
        End Get
    End Property

    ''' <summary>
    ''' "Using x As New T(a)" gives "using (T x = new T(a))"; "Using x = e" gives "using (var x =
    ''' e)"; "Using e" gives "using (e)". Several resources ("Using a As New A, b As New B") give
    ''' nested using statements sharing one block.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' first is the first token after FirstStatementTokenIndex and last is the line's final
        ' logical token; -1 for first means nothing follows, which gives an empty "using ()".
        Dim first As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim last As Integer = LastLogicalTokenIndex()
        If first = -1 Then Return "using ()"
        Dim parts As New List(Of String)
        ' depth counts open parentheses and array braces, so a comma inside New A(1, 2) or {1, 2}
        ' does not split the resources.
        Dim depth As Integer = 0
        Dim start As Integer = first
        For i As Integer = first To last
            Dim t As Token = Token(i)
            If Not IsLogical(t) Then Continue For
            If t.IsLeftParenToken OrElse t.IsArrayStartToken Then
                depth += 1
            ElseIf t.IsRightParenToken OrElse t.IsArrayEndToken Then
                depth -= 1
            ElseIf depth = 0 AndAlso t.IsCommaToken Then
                ' A comma at depth 0 ends one resource: "Using a As New A, b As New B" splits into
                ' "a As New A" and "b As New B", and each becomes its own using statement.
                parts.Add(ResourceToTargetLanguage(start, i - 1))
                ' The next resource starts at the token after the comma; this is -1 when the comma
                ' is the line's last token, and then no part is added after the loop.
                start = NextLogicalTokenIndex(i)
            End If
        Next
        If start <> -1 Then parts.Add(ResourceToTargetLanguage(start, last))
        ' The statements are joined by line breaks with no braces between them, so in C# each
        ' later using is the body of the one before, and all of them share the block that follows.
        Return String.Join(vbCrLf, parts.ToArray())
    End Function

    Private Function ResourceToTargetLanguage(ByVal nameIndex As Integer, ByVal last As Integer) As String
        ' An As found past this resource's last token belongs to a later resource and is ignored.
        Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
        If asIndex > last Then asIndex = -1
        Dim eqIndex As Integer = -1
        For i As Integer = nameIndex To last
            ' The first "=" in the resource, matched by token kind or by its text.
            If Token(i).IsEqualsToken OrElse Token(i).Value = "=" Then
                eqIndex = i
                Exit For
            End If
        Next
        Dim name As String = ""
        If nameIndex <> -1 Then name = Token(nameIndex).ToTargetLanguage("")
        ' An As only counts as a declaration when it comes right after the name.
        If asIndex <> -1 AndAlso asIndex = NextLogicalTokenIndex(nameIndex) Then
            Dim typeStart As Integer = NextLogicalTokenIndex(asIndex)
            If WordAt(typeStart) = "NEW" Then
                ' "Using x As New T(a)": the declared type starts at the token after New and stops
                ' before the arguments "(a)".
                Dim typeIndex As Integer = NextLogicalTokenIndex(typeStart)
                ' The type ends after its own "(Of ...)" list.
                Dim typeEnd As Integer = typeIndex
                Dim lp As Integer = NextLogicalTokenIndex(typeIndex)
                If lp <> -1 AndAlso lp <= last AndAlso Token(lp).IsLeftParenToken AndAlso CType(Token(lp), LeftParenToken).IsGenericList() Then
                    Dim rp As RightParenToken = CType(Token(lp), LeftParenToken).MatchingRightParenToken
                    If rp IsNot Nothing Then typeEnd = rp.LogicalLineIndex
                End If
                Dim typeText As String = TokensToTargetLanguage(typeIndex, typeEnd)
                ' The initializer repeats the whole "New T(a)" from the New token on.
                Return "using (" & typeText & " " & name & " = " & TokensToTargetLanguage(typeStart, last) & ")"
            End If
            ' "Using x As T = e": the type stops before the "="; without an "=" the result is
            ' "using (T x)".
            Dim typeLast As Integer = last
            If eqIndex <> -1 Then typeLast = eqIndex - 1
            Dim t As String = TokensToTargetLanguage(typeStart, typeLast)
            If eqIndex = -1 Then Return "using (" & t & " " & name & ")"
            Return "using (" & t & " " & name & " = " & TokensToTargetLanguage(eqIndex + 1, last) & ")"
        End If
        ' "Using x = e" names no type, so C# var takes its place.
        If eqIndex <> -1 AndAlso eqIndex = NextLogicalTokenIndex(nameIndex) Then Return "using (var " & name & " = " & TokensToTargetLanguage(eqIndex + 1, last) & ")"
        ' Anything else is an expression resource and is written as it stands.
        Return "using (" & TokensToTargetLanguage(nameIndex, last) & ")"
    End Function

End Class
