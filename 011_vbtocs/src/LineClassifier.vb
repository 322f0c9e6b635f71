Imports System.Runtime.InteropServices


''' <summary>
''' Calls go to native Cdecl entry points; strings pass as ANSI by default.
''' </summary>
Module LineClassifier

    <DllImport("cdll.dll", EntryPoint:="ClassifyTargetLine", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyTargetLine(ByVal srcline As String, ByVal targetline As String, ByVal infline As String) As Integer
    End Function


    <DllImport("cdll.dll", EntryPoint:="ClassifyToken", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyToken(ByVal token As String) As Integer
    End Function

    ''' <summary>
    ''' Pass the state returned for one logical line as State for the next.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="ClassifyLogicalLine", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyLogicalLine(ByVal p As bp(), ByVal State As v, ByVal parensdepth As Integer, ByVal lineinfo As String) As v
    End Function

    <DllImport("cdll.dll", EntryPoint:="SetIsVS2003", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetIsVS2003(ByVal b As Integer)
    End Sub

    <DllImport("cdll.dll", EntryPoint:="SetInEnumOff", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetInEnumOff()
    End Sub

    ''' <summary>
    ''' Boolean returns marshal as a four-byte BOOL, so any nonzero native result is True.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="IntegerMatch", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IntegerMatch(ByVal s As String) As Boolean
    End Function


    <DllImport("cdll.dll", EntryPoint:="IsCSharpIdentifier", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IsCSharpIdentifier(ByVal s As String) As Boolean
    End Function

End Module
