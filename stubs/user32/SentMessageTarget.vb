''' <summary>
''' Stands in for the part of user32's SendMessage that works inside the receiving program: on
''' Windows a message that another process sends to a window returns to the sender once the window
''' procedure has handled it. Under Mono's X11 driver the stand-in library (stubs/user32/user32.c)
''' delivers such a message as a posted one, marked with SENT_MESSAGE_FLAG in Msg and with the
''' sender's reply window in WParam (it sends this way only messages whose wParam is 0). This window
''' target, put in front of the form's own, restores the message as sent, lets the form handle it
''' and posts the result to the reply window. The window property ANSWERS_PROPERTY (the process id)
''' tells the library that the window answers.
''' </summary>
Friend NotInheritable Class SentMessageTarget
    Implements IWindowTarget

    Private Const SENT_MESSAGE_FLAG As Integer = &H40000000
    Private Const ANSWERS_PROPERTY As String = "U32_ANSWERS_SENT_MESSAGES"

    Private Declare Ansi Function SetProp Lib "user32" Alias "SetPropA" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal hData As IntPtr) As Boolean
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean

    Private ReadOnly m_Target As IWindowTarget

    Private Sub New(ByVal target As IWindowTarget)
        m_Target = target
    End Sub

    ''' <summary>
    ''' Makes the form with this handle answer the messages a converter process sends it; called
    ''' with the handle given to the process, before it starts. Once per form.
    ''' </summary>
    Public Shared Sub Attach(ByVal handle As IntPtr)
        Try
            Dim form As Control = Control.FromHandle(handle)
            If form Is Nothing OrElse TypeOf form.WindowTarget Is SentMessageTarget Then
                Return
            End If
            form.WindowTarget = New SentMessageTarget(form.WindowTarget)
            SetProp(handle, ANSWERS_PROPERTY, New IntPtr(Process.GetCurrentProcess().Id))
        Catch ex As Exception
            ModMain.HandleException(ex)
        End Try
    End Sub

    Public Sub OnHandleChange(ByVal newHandle As IntPtr) Implements IWindowTarget.OnHandleChange
        m_Target.OnHandleChange(newHandle)
    End Sub

    Public Sub OnMessage(ByRef m As Message) Implements IWindowTarget.OnMessage
        If (m.Msg And SENT_MESSAGE_FLAG) = 0 Then
            m_Target.OnMessage(m)
            Return
        End If

        Dim replyWindow As IntPtr = m.WParam
        m.Msg = m.Msg And Not SENT_MESSAGE_FLAG
        m.WParam = IntPtr.Zero
        Try
            m_Target.OnMessage(m)
        Finally
            ' The sender waits for this even when the form's handler throws.
            PostMessage(replyWindow, m.Msg, m.HWnd, m.Result)
        End Try
    End Sub

End Class
