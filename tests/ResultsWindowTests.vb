' The results window of a converted project and the screens it opens: the note, problem and
' compiler error details, the type screens, the printed lists and the screens of its menus.
Public Class ResultsWindowTests

    ''' <summary>
    ''' A converted project whose C# fails to compile (a late-bound call), with one conversion note
    ''' as the compiler-error fixes write it.
    ''' </summary>
    Private Shared Function ConvertedProject(ByVal folder As String) As Integer
        DetermineIfTrialVersion()
        Dim vbproj As String = WriteConsoleProject(folder)
        File.WriteAllText(vbproj, File.ReadAllText(vbproj).Replace("<RootNamespace>", "<OptionStrict>On</OptionStrict><RootNamespace>"))
        File.WriteAllText(Path.Combine(folder, "Shapes.vb"), String.Join(vbCrLf, {
            "Option Strict Off",
            "Public Class Rect",
            "    Public Sub New(ByVal w As Integer, ByVal h As Integer)",
            "    End Sub",
            "    Public Function Area(Optional ByVal w As Integer = 2) As Integer",
            "        On Error GoTo Failed",
            "        Dim o As Object = Me",
            "        Return o.Width * w",
            "Failed:",
            "        Return 0",
            "    End Function",
            "End Class"}))
        Dim projectId As Integer = InsertOrFindProject(vbproj)
        Dim project As New VBProjectFile(projectId, True)
        project.PopulateKeywordCache()
        project.FindVBCodeProblems()
        project.DoConversion()
        project.UpdateProjectConversionStats(1.5)
        Dim fileId As Integer = ExecSqlReturnFirstInt("SELECT Id FROM [File] WHERE NameWithoutDirectory = 'Shapes.vb'")
        InsertConversionNote(75, fileId, projectId, 12, "o.Width * w", "((dynamic)o).Width * w", 7, "Return o.Width * w")
        Return projectId
    End Function

    ''' <summary>
    ''' Runs an action that opens a modal window of type T and hands that window to inspect, then closes it.
    ''' </summary>
    Private Shared Sub WithModal(Of T As Form)(ByVal action As Action, ByVal inspect As Action(Of T), Optional ByVal title As String = Nothing)
        Dim seen As Boolean = False
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If f.GetType() Is GetType(T) AndAlso (title Is Nothing OrElse f.Text = title) AndAlso Not seen Then
                                                seen = True
                                                Try
                                                    inspect(CType(f, T))
                                                Finally
                                                    f.Close()
                                                End Try
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Assert.True(seen, GetType(T).Name & " did not open")
    End Sub

    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        Dim p As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    Private Shared Function Click(ByVal owner As Object, ByVal itemName As String) As ToolStripItem
        Dim item As ToolStripItem = Field(Of ToolStripItem)(owner, itemName)
        item.PerformClick()
        Application.DoEvents()
        Return item
    End Function

    Private Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Selects a row of a list as a user does: its tab first, then the row.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal item As ListViewItem)
        Dim c As Control = item.ListView
        Do Until c Is Nothing OrElse TypeOf c Is TabPage
            c = c.Parent
        Loop
        If c IsNot Nothing Then
            ' Mono shows a page only when the selection moves to it: the test moves it as a click
            ' on another tab and back would.
            Dim tabs As TabControl = CType(c.Parent, TabControl)
            tabs.SelectedIndex = (tabs.TabPages.IndexOf(CType(c, TabPage)) + 1) Mod tabs.TabPages.Count
            Application.DoEvents()
            tabs.SelectedTab = CType(c, TabPage)
            Application.DoEvents()
        End If
        item.ListView.SelectedItems.Clear()
        item.Selected = True
        Application.DoEvents()
    End Sub

    Private Shared Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TheListsOpenTheNoteProblemAndCompilerErrorOnTheirRows()
        Dim projectId As Integer = ConvertedProject(OpenNewDatabase())
        Using results As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
            results.Show()
            Application.DoEvents()

            Dim notes As ListView = Field(Of ListView)(results, "ResultsListView")
            Assert.Equal(1, notes.Items.Count)
            SelectRow(notes.Items(0))
            WithModal(Of frmNote)(Sub() Click(results, "miRedo"),
                                  Sub(f)
                                      Assert.Equal("Return o.Width * w", Field(Of Control)(f, "seVb").Text)
                                      Assert.Equal("((dynamic)o).Width * w", Field(Of Control)(f, "seCSharp").Text)
                                      Assert.Equal("Late binding is used.", Field(Of Label)(f, "lblDescription").Text)
                                  End Sub)
            Assert.False(results.IsDisposed)

            ' The compiler errors of the final pass: the late-bound call fails to compile.
            Dim errors As ListView = Field(Of ListView)(results, "InfoListView")
            Assert.True(errors.Items.Count > 0)
            Dim item As ListViewItem = errors.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "CS1061")
            SelectRow(item)
            WithModal(Of frmCompilerError)(Sub() Click(results, "miCreateVBRuleFromCSError"),
                                           Sub(f)
                                               Assert.Equal("CS1061", Field(Of Label)(f, "lblErrorCode").Text)
                                               Assert.EndsWith("Shapes.cs", Field(Of Label)(f, "lblFile").Text)
                                           End Sub)
            results.Close()
        End Using

        ' The problem list of the window stays empty (its column names are hidden strings): the problem
        ' opens on its id, as the list would open it.
        Dim problem As DataRow = ExecSqlReturnFirstRow("SELECT p.Id, t.ShortDescription FROM Problem p, ProblemType t WHERE t.Id = p.ProblemTypeId AND p.FileId IS NOT NULL")
        Using f As New frmProblem(projectId, CInt(problem(0)))
            f.Show()
            Assert.Equal(CStr(problem(1)), Field(Of Label)(f, "ProblemLabel").Text)
            Assert.EndsWith("Shapes.vb", Field(Of Label)(f, "FileLabel").Text)
        End Using
    End Sub


    <Fact>
    Public Sub TheEditTypesItemsListTheProgramsTypesAndAnEditShowsInTheListsThatUseIt()
        Dim projectId As Integer = ConvertedProject(OpenNewDatabase())
        Try
            Using results As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
                results.Show()
                Application.DoEvents()

                ' Note types: the list holds the program's types; an edit from it shows in the notes list.
                Click(results, "EditNoteTypesMenuItem")
                Dim noteTypes As ListView = Field(Of ListView)(OpenForm(Of frmEditNoteTypes)(), "lvNotes")
                Assert.Equal(ExecSqlReturnFirstInt("SELECT count(*) FROM ConversionNoteType"), noteTypes.Items.Count)
                SelectRow(noteTypes.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = 75))
                WithModal(Of frmEditNoteType)(Sub() Click(OpenForm(Of frmEditNoteTypes)(), "EditNoteTypeToolStripMenuItem"),
                                              Sub(f)
                                                  Field(Of TextBox)(f, "ShortDescriptionBox").Text = "Late-bound call"
                                                  Field(Of Button)(f, "OkButton").PerformClick()
                                              End Sub)
                results.LoadNotes()
                Assert.Equal("Late-bound call", Field(Of ListView)(results, "ResultsListView").Items(0).SubItems(1).Text)
                Using notesForType As New frmNotesForType With {.NoteTypeId = 75}
                    notesForType.Show()
                    Assert.Equal(1, Field(Of ListView)(notesForType, "lvNotes").Items.Count)
                    Assert.Equal("Late-bound call", Field(Of Label)(notesForType, "lblShortDescription").Text)
                End Using

                ' Compiler error types: one per C# error number met, each listing its errors.
                Click(results, "EditCompilerErrorTypesMenuItem")
                Dim errorTypes As ListView = Field(Of ListView)(OpenForm(Of frmEditCompilerErrorTypes)(), "lvErrors")
                Assert.Equal(ExecSqlReturnFirstInt("SELECT count(*) FROM CompilerErrorType"), errorTypes.Items.Count)
                Dim cs1061 As ListViewItem = errorTypes.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "CS1061")
                Using errorsForType As New frmCompilerErrorsForType With {.ErrorTypeId = CInt(cs1061.Tag)}
                    errorsForType.Show()
                    Assert.Equal(1, Field(Of ListView)(errorsForType, "ErrorsListView").Items.Count)
                End Using

                ' Problem types: the list of the problem type screen is SQL Server's; a type edited
                ' on its own screen shows in the list of its problems.
                Click(results, "EditProblemTypesMenuItem")
                Assert.NotNull(OpenForm(Of frmEditProblemTypes)())
                Using edit As New frmEditProblemType With {.ProblemTypeId = 3}
                    edit.Show()
                    Field(Of TextBox)(edit, "txtShortDescription").Text = "Strict off in a file"
                    Field(Of Button)(edit, "btnOk").PerformClick()
                End Using
                Using problemsForType As New frmProblemsForType With {.ProblemTypeId = 3}
                    problemsForType.Show()
                    Assert.Equal(1, Field(Of ListView)(problemsForType, "lvProblems").Items.Count)
                    Assert.Equal("Strict off in a file", Field(Of Label)(problemsForType, "lblShortDescription").Text)
                End Using
            End Using
        Finally
            CloseAll()
        End Try
    End Sub


    <Fact>
    Public Sub PrintingAListShowsItsRowsAndTheMenuItemsOpenTheirScreens()
        Dim projectId As Integer = ConvertedProject(OpenNewDatabase())
        Try
            Using results As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
                results.Show()
                Application.DoEvents()

                ' Reports > notes by severity: the report window (FastReport's stand-in) with the note.
                WithModal(Of Form)(Sub() Click(results, "MenuItemSlot35"),
                                   Sub(f)
                                       Dim pages = f.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)()
                                       Assert.Equal("printTable (1)", pages.First().Text)
                                   End Sub, "Notes")

                Click(results, "ShowMultiLineLambdasMenuItem")
                Assert.Equal(projectId, OpenForm(Of frmMultiLineLambdas)().ProjectId)

                Click(results, "CompileExecutablesMenuItem")
                Assert.Equal(1, Field(Of ListView)(OpenForm(Of frmCompileExecutables)(), "lvProjects").Items.Count)

                ' The compiler error list's "fixes for this line": the fixes of every pass near that line.
                Dim errors As ListView = Field(Of ListView)(results, "InfoListView")
                SelectRow(errors.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "CS1061"))
                Click(results, "CompilerErrorFixesLineMenuItem")
                Dim fixes As ListView = Field(Of ListView)(OpenForm(Of frmAllLineFixes)(), "lvErrors")
                Assert.True(fixes.Items.Count > 0)
                Assert.True(fixes.Items.Cast(Of ListViewItem).All(Function(i) i.SubItems(3).Text = "Shapes.cs"))

                ' A double click on a fix opens it: the before editor holds the C# line before the fix.
                fixes.Items(0).Selected = True
                GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fixes, {EventArgs.Empty})
                Dim before As String = ExecSqlReturnFirstString("SELECT BeforeLineText FROM CompilerError WHERE Id = ?", CInt(fixes.Items(0).Tag))
                Assert.Equal(before, Field(Of Control)(OpenForm(Of frmCompilerErrorFix)(), "seCSharpBefore").Text)
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

End Class
