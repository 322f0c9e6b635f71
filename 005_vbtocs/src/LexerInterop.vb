' Exposes functions exported by cdll.dll as module-level calls. Each declaration binds by export
' name with the cdecl convention, so the caller clears the stack. The bodies are empty because the
' runtime routes each call to the native export.
Imports System.Runtime.InteropServices

Friend Module LexerInterop
#Region " Interface estática con cdll.dll "

    <DllImport("cdll.dll", EntryPoint:="ClassifyTargetLine", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function ClassifyTargetLine(ByVal codeLine As String, ByVal diagnosticKeyword As String, ByVal foundToken As String) As Integer
    End Function

    <DllImport("cdll.dll", EntryPoint:="ClassifyToken", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function ClassifyToken(ByVal token As String) As Integer
    End Function

    ''' <summary>
    ''' Takes the caller's LexerState by value and returns a LexerState, so callers must keep the
    ''' returned value to carry state into the next call.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="ClassifyLogicalLine", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function ClassifyLogicalLine(ByVal lineSet() As TokenInfo, _
        ByVal tb As LexerState, _
        ByVal isVs2003 As Integer, _
        ByVal appName As String) As LexerState
    End Function

    <DllImport("cdll.dll", EntryPoint:="SetIsVS2003", CallingConvention:=CallingConvention.Cdecl)> _
    Public Sub SetIsVS2003(ByVal isVs2003 As Integer)
    End Sub

    <DllImport("cdll.dll", EntryPoint:="SetInEnumOff", CallingConvention:=CallingConvention.Cdecl)> _
    Public Sub SetInEnumOff()
    End Sub

    ''' <summary>
    ''' Boolean results are marshalled by default as a four-byte Win32 BOOL, so the native side must
    ''' return a full int.
    ''' </summary>
    <DllImport("cdll.dll", EntryPoint:="IntegerMatch", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function IntegerMatch(ByVal text As String) As Boolean
    End Function

    <DllImport("cdll.dll", EntryPoint:="IsCSharpIdentifier", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function IsCSharpIdentifier(ByVal text As String) As Boolean
    End Function

#End Region


End Module
