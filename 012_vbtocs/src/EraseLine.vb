''' <summary>
''' Erase arrays: each is set to null.
''' </summary>
Public Class EraseLine
    Inherits NonAggregateLogicalLine

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ul As UndefinedLine)
        MyBase.New(ul)
    End Sub

    Public Shared ReadOnly Property Match(ByVal u As UndefinedLine) As Boolean
        Get
            Return u.StartsWithWords("ERASE")
        End Get
    End Property

    ''' <summary>
    ''' "Erase a, b": each array becomes null.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Dim sb As New System.Text.StringBuilder
        ' Starts at the token after the statement's first token, Erase, so only the array names
        ' and commas are walked.
        Dim i As Integer = NextLogicalTokenIndex(FirstStatementTokenIndex())
        While i <> -1
            ' Commas are skipped and every other token becomes its own statement, joined by CRLF
            ' with none before the first: "Erase a, b" gives "a = null;" and "b = null;" on two
            ' lines.
            If Not Token(i).IsCommaToken Then
                If sb.Length > 0 Then sb.Append(vbCrLf)
                sb.Append(Token(i).ToTargetLanguage("") & " = null;")
            End If
            i = NextLogicalTokenIndex(i)
        End While
        ' A line with no names yields an empty string.
        Return sb.ToString()
    End Function

End Class
