''' <summary>
''' "For Each x [As T] In items": "foreach (T x in items)"; without a type the variable is
''' declared var.
''' </summary>
Public Class ForEachLine
    Inherits ForLineAbstract

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
        Dim f As VBFile = File
        If f IsNot Nothing Then f.ForEachLines.Add(Me)
    End Sub

    Public Overrides Function IsForEachLine() As Boolean
        Return True
    End Function

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("FOR", "EACH")
        End Get
    End Property

    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim eachIndex As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        Dim nameIndex As Integer = NextLogicalTokenIndex(eachIndex)
        Dim inIndex As Integer = IndexOfWord("IN", nameIndex)
        If nameIndex = -1 OrElse inIndex = -1 Then Return MyBase.ToTargetLanguage(qualifier)
        Dim variable As String = LoopVariableToTargetLanguage(nameIndex, inIndex - 1, True)
        Return "foreach (" & variable & " in " & TokensToTargetLanguage(inIndex + 1, LastLogicalTokenIndex()) & ")"
    End Function

End Class
