''' <summary>
''' Holds a title and subtitle, set to backslash and slash on construction.
''' </summary>
Public Class Preferences

    Public Title As String
    Public Subtitle As String

    Sub New()
        MyBase.New()
        Title = "\"
        Subtitle = "/"
    End Sub
End Class
