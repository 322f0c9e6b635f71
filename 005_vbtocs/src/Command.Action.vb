Partial Public Class Command
    Public Action As String
    Public Sub New()
        ' Action starts as an empty string, not Nothing, so its string methods can be called at
        ' once.
        Action = ""
    End Sub

End Class
