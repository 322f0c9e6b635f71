' The snippet converter (the main window's Snippet menu item opens it): VB text pasted into its editor, converted by the worker.
Public Class SnippetTests

    <Fact>
    Public Sub APastedSubIsConvertedWithItsBodyAndItsLinesCounted()
        InitializeSettings()
        ' The main window's start finds the installed frameworks, which fill the window's version list.
        ModCommon.DetectDotNetFrameworkVersionsInstalled()
        Dim savedVb As String = ApplicationSettings.VbScriptText
        Dim savedCs As String = ApplicationSettings.CsScriptText
        Dim savedTarget As String = ApplicationSettings.TargetVersion
        Try
            Using snippet As New frmSnippetConverter
                snippet.Show()
                Application.DoEvents()
                ' Text copied on this system has LF line ends.
                Clipboard.SetText("Sub Foo()" & vbLf & "Dim x As Integer = 5" & vbLf & "x += 1" & vbLf & "End Sub")
                Item(Of ToolStripMenuItem)(snippet, "PasteItem").PerformClick()
                Item(Of ToolStripButton)(snippet, "ConvertButton").PerformClick()

                Dim cs As String = Item(Of Control)(snippet, "CSharpEditor").Text
                Assert.Contains("void Foo()", cs)
                Assert.Contains("int x = 5;", cs)
                Assert.Contains("x += 1;", cs)
                Assert.StartsWith("Lines: 4 ", Item(Of ToolStripStatusLabel)(snippet, "StatusLabel").Text)
            End Using
        Finally
            ApplicationSettings.VbScriptText = savedVb
            ApplicationSettings.CsScriptText = savedCs
            ApplicationSettings.TargetVersion = savedTarget
            SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub AClickIntoTheEditorKeepsTheCodePastedFromTheMenu()
        Using snippet As New frmSnippetConverter
            snippet.Show()
            Application.DoEvents()
            Clipboard.SetText("Dim x As Integer = 5")
            Item(Of ToolStripMenuItem)(snippet, "PasteItem").PerformClick()
            Dim editor As Control = Item(Of Control)(snippet, "VbEditor")
            ' The editor's own click handler, as a click into it runs it.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor, New Object() {EventArgs.Empty})
            Assert.Equal("Dim x As Integer = 5", editor.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A control or item of the window's designer, by its field name (Friend in the program).
    ''' </summary>
    Private Shared Function Item(Of T)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(frm), T)
    End Function

End Class
