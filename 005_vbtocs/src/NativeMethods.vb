''' <summary>
''' Declares ANSI user32 entry points for SendMessage and DrawText, plus a NativeRect structure
''' whose four integer fields, in Left, Top, Right, Bottom order, DrawText receives by reference.
''' </summary>
Friend Module NativeMethods
    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private Declare Ansi Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As IntPtr, ByVal lpStr As String, ByVal nCount As Integer, ByRef lpRect As NativeRect, ByVal wFormat As Integer) As Integer

    Private Structure NativeRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
End Module
