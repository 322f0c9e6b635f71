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

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("USING")
        End Get
    End Property

    ''' <summary>
    ''' "Using x As New T(a)" gives "using (T x = new T(a))"; "Using x = e" gives "using (var x =
    ''' e)"; "Using e" gives "using (e)".
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim nameIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim last As Integer = LastLogicalTokenIndex()
        Dim asIndex As Integer = IndexOfWord("AS", nameIndex)
        Dim eqIndex As Integer = -1
        For i As Integer = nameIndex To last
            If Token(i).IsEqualsToken OrElse Token(i).Value = "=" Then
                eqIndex = i
                Exit For
            End If
        Next
        Dim name As String = ""
        If nameIndex <> -1 Then name = Token(nameIndex).ToTargetLanguage("")
        If asIndex <> -1 AndAlso asIndex = NextLogicalTokenIndex(nameIndex) Then
            Dim typeStart As Integer = NextLogicalTokenIndex(asIndex)
            If WordAt(typeStart) = "NEW" Then
                Dim typeIndex As Integer = NextLogicalTokenIndex(typeStart)
                Dim lp As Integer = NextLogicalTokenIndex(typeIndex)
                Dim typeText As String = Token(typeIndex).ToTargetLanguage("")
                Dim args As String = "()"
                If lp <> -1 AndAlso Token(lp).IsLeftParenToken Then args = TokensToTargetLanguage(lp, last)
                Return "using (" & typeText & " " & name & " = new " & typeText & args & ")"
            End If
            Dim typeEnd As Integer = last
            If eqIndex <> -1 Then typeEnd = eqIndex - 1
            Dim t As String = TokensToTargetLanguage(typeStart, typeEnd)
            If eqIndex = -1 Then Return "using (" & t & " " & name & ")"
            Return "using (" & t & " " & name & " = " & TokensToTargetLanguage(eqIndex + 1, last) & ")"
        End If
        If eqIndex <> -1 AndAlso eqIndex = NextLogicalTokenIndex(nameIndex) Then Return "using (var " & name & " = " & TokensToTargetLanguage(eqIndex + 1, last) & ")"
        Return "using (" & TokensToTargetLanguage(nameIndex, last) & ")"
    End Function

End Class
