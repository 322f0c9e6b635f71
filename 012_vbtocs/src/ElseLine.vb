''' <summary>
''' Else: "else".
''' </summary>
Public Class ElseLine
    Inherits ElseLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsElseLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Exactly one logical token is required. "Else If ..." therefore goes to ElseIfLine,
            ' and an Else with a statement after it does not match.
            Return u.StartsWithWords("ELSE") AndAlso u.LogicalTokenCount = 1
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The "}" closes the preceding If or ElseIf block, and "else" starts on the next line.
        Return "}" & vbCrLf & "else"
    End Function

End Class
