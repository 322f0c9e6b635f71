''' <summary>
''' RaiseEvent: invokes the event delegate.
''' </summary>
Public Class RaiseEventLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("RAISEEVENT")
        End Get
    End Property

    ''' <summary>
    ''' "RaiseEvent Changed(x)": calls the event's backing delegate when anyone listens.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        If i = -1 Then Return ""
        Dim name As String = Token(i).ToTargetLanguage("")
        Dim args As String = "()"
        Dim lp As Integer = NextLogicalTokenIndex(i)
        If lp <> -1 AndAlso Token(lp).IsLeftParenToken Then args = TokensToTargetLanguage(lp, LastLogicalTokenIndex())
        Return "if (" & name & "Event != null)" & vbCrLf & name & "Event" & args & ";"
    End Function

End Class
