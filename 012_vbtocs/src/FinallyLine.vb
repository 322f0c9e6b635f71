''' <summary>
''' Finally: "finally".
''' </summary>
Public Class FinallyLine
    Inherits TryBlockLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Overrides Function IsFinallyLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            ' Matches a logical line that starts with the word Finally, given in upper case like
            ' the other Match properties.
            Return u.StartsWithWords("FINALLY")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        ' The brace closes the preceding Try or Catch body in C#, which this line ends in VB.
        Return "}" & vbCrLf & "finally"
    End Function

End Class
