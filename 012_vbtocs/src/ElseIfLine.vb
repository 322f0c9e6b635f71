''' <summary>
''' ElseIf condition Then: "else if (condition)".
''' </summary>
Public Class ElseIfLine
    Inherits ElseLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsElseIfLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Accepts both the one-word "ElseIf" and the two-word "Else If".
            Return u.StartsWithWords("ELSEIF") OrElse u.StartsWithWords("ELSE", "IF")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim last As Integer = LastLogicalTokenIndex()
        ' A trailing Then is dropped so that it does not end up inside the condition.
        If WordAt(last) = "THEN" Then last = last - 1
        Dim k As Integer = FirstStatementTokenIndex()
        ' For "Else If", k moves from Else to If, so the next token is always the first token of
        ' the condition. For example, "Else If x > 1 Then" yields "}", a line break, and "else if
        ' (x > 1)".
        If WordAt(k) = "ELSE" Then k = NextLogicalTokenIndex(k)
        Return "}" & vbCrLf & "else if (" & TokensToTargetLanguage(NextLogicalTokenIndex(k), last) & ")"
    End Function

End Class
