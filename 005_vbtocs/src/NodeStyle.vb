''' <summary>
''' The type of Node.Style, declared nowhere else. No code sets or reads a style, so it has no members.
''' </summary>
Public Class NodeStyle
End Class
