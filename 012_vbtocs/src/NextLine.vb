''' <summary>
''' Next: closes a For or For Each loop.
''' </summary>
Public Class NextLine
    Inherits AggregateClosureLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsNextLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("NEXT")
        End Get
    End Property

    Private Function CommaCount() As Integer
        Dim commas As Integer = 0
        For Each t As Token In Tokens.Contents
            If t.IsCommaToken Then commas += 1
        Next
        Return commas
    End Function

    ''' <summary>
    ''' "Next i, j" closes two For loops: one brace each.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim s As String = "}"
        For i As Integer = 1 To CommaCount()
            s &= vbCrLf & "}"
        Next
        Return s
    End Function

    ''' <summary>
    ''' "Next i, j": the inner loops close too; the outermost is the starting line.
    ''' </summary>
    Protected Overrides Function FindStartingLine() As AggregateLogicalLine
        Dim p As AggregateLogicalLine = Parent
        For i As Integer = 1 To CommaCount()
            If p IsNot Nothing AndAlso p.Parent IsNot Nothing Then
                p.IsClosed = True
                p = p.Parent
            End If
        Next
        Return p
    End Function

End Class
