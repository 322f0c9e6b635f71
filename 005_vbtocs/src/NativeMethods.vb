Friend Module NativeMethods
    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    Private Declare Ansi Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As Long, ByRef lpStr As String, ByVal nCount As Long, ByVal lpRect As NativeRect, ByVal wFormat As Long) As Long

    ''' <summary>
    ''' Keep the field order Left, Top, Right, Bottom, which is the layout of the Win32 RECT.
    ''' </summary>
    Private Structure NativeRect
        Public Left As Long
        Public Top As Long
        Public Right As Long
        Public Bottom As Long
    End Structure
End Module
