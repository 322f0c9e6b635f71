''' <summary>
''' "If condition Then" opening a block: "if (condition)".
''' </summary>
Public Class IfThenLine
    Inherits AggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsIfThenLine() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A block If: "If ... Then" with nothing after Then (single-line Ifs were split before).
    ''' </summary>
    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("IF") AndAlso u.WordAt(u.LastLogicalTokenIndex()) = "THEN"
        End Get
    End Property

    ''' <summary>
    ''' The C# text of the condition between the keyword at keywordIndex and Then.
    ''' </summary>
    Public Function ConditionToTargetLanguage(ByVal keywordIndex As Integer) As String
        Dim last As Integer = LastLogicalTokenIndex()
        If WordAt(last) = "THEN" Then last = last - 1
        Return TokensToTargetLanguage(NextLogicalTokenIndex(keywordIndex), last)
    End Function

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return "if (" & ConditionToTargetLanguage(FirstStatementTokenIndex()) & ")"
    End Function

End Class
