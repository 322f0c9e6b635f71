' The screens that no other job opens: each shows, and its Close button, where it has one, closes it.
Public Class ScreensTests

    <Fact>
    Public Sub TheScreensShowAndTheirCloseButtonsCloseThem()
        ' Two screens are built directly with an integer argument, and vbtocs.MainForm is found by
        ' name in the assembly that holds frmMain. The first True makes GetType throw if the name
        ' is missing, and the second lets CreateInstance use a non-public constructor.
        For Each f As Form In New Form() {New DetailForm(3), New ClassifierForm(5), CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("vbtocs.MainForm", True), True), Form)}
            Using f
                f.Show()
                ' No message loop runs in a test, so DoEvents handles the messages that Show
                ' queued, such as Load and painting, before Visible is checked.
                Application.DoEvents()
                Assert.True(f.Visible)
                f.Close()
            End Using
        Next

        ' Closing the goodbye screen ends the program; so does closing the expired-subscription screen while unregistered (the trial).
        Dim goodbye As New frmGoodbye
        goodbye.Show()
        Application.DoEvents()
        ' PerformClick runs the button's Click handler as a user click would.
        Field(Of Button)(goodbye, "btnClose").PerformClick()
        Application.DoEvents()
        ' A form shown with Show is disposed when it closes, so IsDisposed shows that the click
        ' closed it.
        Assert.True(goodbye.IsDisposed)

        Using expired As New frmExpiredSubscription
            expired.Show()
            Application.DoEvents()
            ' Register opens the registration dialog (modal); closed unregistered, the screen stays open.
            Dim dialogsClosed As Integer = 0
            ' The registration dialog is modal, so the PerformClick below returns only after the
            ' dialog closes. This Timer ticks on the UI thread inside the dialog's own message
            ' loop every 200 ms and closes each registration dialog it finds. OpenForms is copied
            ' with ToArray first because closing a form removes it from that collection while the
            ' loop runs.
            Using closer As New Timer With {.Interval = 200}
                AddHandler closer.Tick, Sub()
                                            For Each d As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                If TypeOf d Is frmEnterRegistrationCode Then d.Close() : dialogsClosed += 1
                                            Next
                                        End Sub
                closer.Start()
                Field(Of Button)(expired, "btnRegister").PerformClick()
            End Using
            ' One closed dialog means the button opened it exactly once before the timer was
            ' disposed.
            Assert.Equal(1, dialogsClosed)
            Assert.True(expired.Visible)
            Field(Of Button)(expired, "btnClose").PerformClick()
            Application.DoEvents()
            Assert.False(expired.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheMissingFrameworkScreenShowsTheDownloadLinksOfTheMissingVersionsOnly()
        Dim missing As New List(Of VisualStudioVersionEnum) From {VisualStudioVersionEnum.VS2008, VisualStudioVersionEnum.VS2010}
        Using f As New frmDotNetVersionNotInstalled(missing)
            f.Show()
            Application.DoEvents()
            ' The names are filtered in array order, so the expected array must list them in that
            ' same order.
            Dim shown = {"llDotNet1", "llDotNet2", "llDotNet2_64bit", "llDotNet3", "llDotNet4", "llDotNet45"}.Where(Function(n) Field(Of Control)(f, n).Visible).ToArray()
            Assert.Equal({"llDotNet3", "llDotNet4"}, shown)
            Field(Of Button)(f, "btnClose").PerformClick()
            Application.DoEvents()
            Assert.False(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheLineFixHistoryShowsTheErrorsLineAndItsLineNumbers()
        OpenNewDatabase()
        Dim errorId As Integer = ExecInsertReturnId("INSERT INTO Compiler_Error (Compiler_Error_Line_Text, Compiler_Error_Vb_Line_Nbr, Compiler_Error_Cs_Line_Nbr) VALUES (?, ?, ?)", "Return o.Width * w", 7, 12)
        Using f As New frmLineFixHistory(errorId)
            f.Show()
            Application.DoEvents()
            Assert.Equal("Return o.Width * w", Field(Of Label)(f, "VbLineTextLabel").Text)
            Assert.Equal("7", Field(Of Label)(f, "VbLineNumberLabel").Text)
            Assert.Equal("12", Field(Of Label)(f, "CsLineNumberLabel").Text)
        End Using
    End Sub

    ''' <summary>
    ''' A control of the screen's designer, by its field name (Friend in the program).
    ''' </summary>
    Private Shared Function Field(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' Designer controls declared WithEvents compile to properties in VB, so they are looked up
        ' with GetProperty as non-public instance members.
        Return CType(frm.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), T)
    End Function

End Class
