' Declares entry points into the native cdll.dll that classify lines, tokens, numbers and
' identifiers. Every body is empty, so each call goes straight to the export named in EntryPoint.
' All of them use the cdecl convention.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Friend Module NativeClassifier

    <DllImport("cdll.dll", EntryPoint:="ClassifyTargetLine", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyTargetLine(ByVal line As String, ByVal type As String, ByVal parent As String) As Integer
    End Function

    <DllImport("cdll.dll", EntryPoint:="ClassifyToken", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyToken(ByVal token As String) As Integer
    End Function

    <DllImport("cdll.dll", EntryPoint:="ClassifyLogicalLine", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ClassifyLogicalLine(ByVal lines As LineToken(), ByVal context As LineContext, ByVal n As Integer, ByVal el As String) As LineContext
    End Function

    <DllImport("cdll.dll", EntryPoint:="SetIsVS2003", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetIsVS2003(ByVal vs2003 As Integer)
    End Sub

    <DllImport("cdll.dll", EntryPoint:="SetInEnumOff", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub SetInEnumOff()
    End Sub

    <DllImport("cdll.dll", EntryPoint:="IntegerMatch", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IntegerMatch(ByVal num As String) As Boolean
    End Function

    <DllImport("cdll.dll", EntryPoint:="IsCSharpIdentifier", CallingConvention:=CallingConvention.Cdecl)>
    Public Function IsCSharpIdentifier(ByVal id As String) As Boolean
    End Function

End Module
