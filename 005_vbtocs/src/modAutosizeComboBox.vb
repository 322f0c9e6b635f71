Module modAutosizeComboBox

  ' The Api call to set and get the DropDown Width.
  Private Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

  ' The constants that will be used to set and get the DropDown Width.
  Private Const CB_SETDROPPEDWIDTH As Integer = &H160
  Private Const CB_GETDROPPEDWIDTH As Integer = &H15F

  ' This needed structure for DrawText API call.
  Private Structure RECT
    Dim Left As Integer
    Dim Top As Integer
    Dim Right As Integer
    Dim Bottom As Integer
  End Structure

  ' Draws Formatted text in the given rectangle.
  Private Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As Integer, ByVal lpStr As String, ByVal nCount As Integer, ByRef lpRect As RECT, ByVal wFormat As Integer) As Integer

  ' Retrieves text and calculates the Left,Top,Right, and Bottom of its Bounding
  ' Rectangle using the defined Format options.
  Const DT_CALCRECT As Integer = &H400

  ''' <summary>
  ''' Returns True when the dropped width was set or was already wider than needed. Returns False
  ''' for a non-ComboBox, no parent DC, an empty list or an error.
  ''' </summary>
  Public Function AutoSizeDropDownWidth(ByVal Combo) As Boolean

    'If there an Error then just Exit the Function
    On Error GoTo L0

    ' Make sure the Combo object is Actually a ComboBox
    If TypeOf Combo Is Windows.Forms.ComboBox = False Then Exit Function

    ' Declare the Variables needed.
    Dim ItemsList As Long, I As Long
    Dim LongestStringLength As Long
    Dim FrmHdc As Long
    Dim LB As RECT
    Dim llRet As Long
    Dim lfRet As Single

    Dim IsBold As Boolean, IsItalic As Boolean, IsUnderline As Boolean
    Dim Fontz As Single
    Dim FontN As String
    Dim WasChanged As Boolean

    FrmHdc = Combo.Parent.hdc
    ' if for some reason there is no Form.HDC then Exit the function.
    If FrmHdc = 0 Then Exit Function
    ' if there are no list items then also exit the function.
    ItemsList = Combo.ListCount
    If ItemsList = 0 Then Exit Function
    Dim back As Boolean
    Dim SetVal As Long
    Dim NewLen As Long

    ' DrawText measures with the parent's DC, so the parent takes the combo's font for the loop.
    ' Its own font is saved first and restored at L0.
    With Combo.Parent
      FontN = .FontName
      Fontz = .FontSize
      IsBold = .FontBold
      IsItalic = .FontItalic
      IsUnderline = .FontUnderline
      .FontName = Combo.FontName
      .FontSize = Combo.FontSize
      .FontBold = Combo.FontBold
      .FontItalic = Combo.FontItalic
      .FontUnderline = Combo.FontUnderline
    End With
    ' Set only after the swap, so L0 restores the font only when it was changed.
    WasChanged = True
    ' Get the Length of each string in the list.
    For I = 0 To ItemsList - 1
      llRet = DrawText(FrmHdc, Combo.List(I), -1, LB, DT_CALCRECT)
      ' Measured text width plus 20; text measuring 130 wide gives 150.
      NewLen = LB.Right - LB.Left + 20
      If NewLen > LongestStringLength Then
        ' if longer then save the longest string length.
        LongestStringLength = NewLen
      End If
    Next I

    ' now make sure that we are NOT going to set the width SMALLER then the
    ' current width, but exit if that is the result.
    lfRet = SendMessageLong(Combo.hwnd, CB_GETDROPPEDWIDTH, 0, 0)
    ' The width is never narrowed; a wider current setting is left as it is.
    If lfRet > LongestStringLength Then
      back = True
    Else
      ' make the dropdown listbox's width as wide as the longest string length
      ' within the actual ComboBox
      SetVal = SendMessageLong(Combo.hwnd, CB_SETDROPPEDWIDTH, LongestStringLength, 0)
      back = (SetVal > 0)
    End If
L0:
    ' Errors are ignored here so each font property still gets restored.
    On Error Resume Next
    If WasChanged Then
      With Combo.Parent
        .FontName = FontN
        .FontSize = Fontz
        .FontUnderline = IsUnderline
        .FontBold = IsBold
        .FontItalic = IsItalic
      End With
    End If

    AutoSizeDropDownWidth = back
  End Function
End Module
