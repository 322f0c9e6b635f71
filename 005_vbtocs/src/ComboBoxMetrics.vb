''' <summary>
''' Measures each combo box item's text with DrawText and widens the control's drop-down list when
''' the widest item plus padding is larger than the current drop-down width. Properties of the
''' control's container object are looked up by name, saved, then overwritten with the combo box's
''' own values during measurement. They are written back in the cleanup block that follows the
''' label, which runs after both success and an error.
''' </summary>
Friend Module ComboBoxMetrics

    Private Declare Ansi Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long
    Private Declare Ansi Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hDC As Long, ByRef lpStr As String, ByVal nCount As Long, ByRef lpRect As NativeRect, ByVal wFormat As Long) As Long

    ''' <summary>
    ''' Returns False for a target that is not a ComboBox, a zero handle, an empty list or an early
    ''' error. Otherwise returns True when no widening is needed or when the width message returns a
    ''' positive value.
    ''' </summary>
    Public Function FitDropDownWidth(ByVal target As Object) As Boolean
        Dim maxWidth As Long
        Dim rc As NativeRect
        On Error GoTo L0
        If Not TypeOf target Is ComboBox Then
            Exit Function
        End If
        Dim restoreFont, savedFlag1, savedFlag2, savedFlag3 As Boolean
        Dim index As Long
        Dim currentWidth As Single
        Dim itemCount As Long
        ' The handle is read from a property of the container object. A zero value ends the call
        ' before anything is changed, so nothing needs restoring.
        Dim contextHandle As Long = CLng(CallByName(CallByName(target, StringTable.GetText(2089289984), CallType.Get), StringTable.GetText(2089290099), CallType.Get))
        If contextHandle = 0 Then
            Exit Function
        End If
        itemCount = CLng(CallByName(target, StringTable.GetText(2089290089), CallType.Get))
        If itemCount = 0 Then
            Exit Function
        End If
        Dim setResult, itemWidth As Long
        Dim savedSize As Single
        Dim savedName As String
        ' The five container values are saved before any overwrite, so the cleanup block can put
        ' them back afterwards.
        Dim container As Object = CallByName(target, StringTable.GetText(2089289984), CallType.Get)
        savedName = CStr(CallByName(container, StringTable.GetText(2089290073), CallType.Get))
        savedSize = CSng(CallByName(container, StringTable.GetText(2089290058), CallType.Get))
        savedFlag1 = CBool(CallByName(container, StringTable.GetText(2089290171), CallType.Get))
        savedFlag2 = CBool(CallByName(container, StringTable.GetText(2089290156), CallType.Get))
        savedFlag3 = CBool(CallByName(container, StringTable.GetText(2089290139), CallType.Get))
        CallByName(container, StringTable.GetText(2089290073), CallType.Let, CallByName(target, StringTable.GetText(2089290073), CallType.Get))
        CallByName(container, StringTable.GetText(2089290058), CallType.Let, CallByName(target, StringTable.GetText(2089290058), CallType.Get))
        CallByName(container, StringTable.GetText(2089290171), CallType.Let, CallByName(target, StringTable.GetText(2089290171), CallType.Get))
        CallByName(container, StringTable.GetText(2089290156), CallType.Let, CallByName(target, StringTable.GetText(2089290156), CallType.Get))
        CallByName(container, StringTable.GetText(2089290139), CallType.Let, CallByName(target, StringTable.GetText(2089290156), CallType.Get))
        container = Nothing
        ' This flag is set only after the copies are made, so the cleanup block restores values
        ' only when it has been set.
        restoreFont = True
        For index = 0 To itemCount - 1
            ' The -1 count lets DrawText measure the whole string. The item's index is passed as
            ' the property argument.
            DrawText(contextHandle, CStr(CallByName(target, StringTable.GetText(2089290119), CallType.Get, index)), -1, rc, 1024)
            ' Adds 20 units of padding. For example, text measured at 130 gives 150, which becomes
            ' maxWidth if it is the largest so far.
            itemWidth = rc.Right - rc.Left + 20
            If itemWidth > maxWidth Then
                maxWidth = itemWidth
            End If
        Next
        ' If the drop-down is already wider than the widest item, its width is left unchanged and
        ' the call still counts as a success.
        currentWidth = SendMessage(CLng(CallByName(target, StringTable.GetText(2089290236), CallType.Get)), 351, 0, 0)
        If currentWidth > maxWidth Then
            FitDropDownWidth = True
        Else
            setResult = SendMessage(CLng(CallByName(target, StringTable.GetText(2089290236), CallType.Get)), 352, maxWidth, 0)
            FitDropDownWidth = setResult > 0
        End If
' Reached by falling through after success or by the error jump. Errors here are ignored so that
' every restore step is attempted.
L0:
        On Error Resume Next
        If restoreFont Then
            container = CallByName(target, StringTable.GetText(2089289984), CallType.Get)
            CallByName(container, StringTable.GetText(2089290073), CallType.Let, savedName)
            CallByName(container, StringTable.GetText(2089290058), CallType.Let, savedSize)
            CallByName(container, StringTable.GetText(2089290139), CallType.Let, savedFlag3)
            CallByName(container, StringTable.GetText(2089290171), CallType.Let, savedFlag1)
            CallByName(container, StringTable.GetText(2089290156), CallType.Let, savedFlag2)
            container = Nothing
        End If
    End Function

    ''' <summary>
    ''' Four 32-bit fields shaped like a Win32 RECT, filled by DrawText through the ByRef parameter.
    ''' </summary>
    Private Structure NativeRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

End Module
