' The project-group window as the program opens it on a group: its list, and the group tools of its menus and toolbar.
Public Class GroupWindowTests

    <Fact>
    Public Sub TheGroupWindowsToolsOpenTheirScreensOnTheGroup()
        ' OpenNewDatabase comes first. The counts asserted below, such as two rows in the group
        ' list and a single error code, are counts of only the rows this test inserts after it.
        OpenNewDatabase()
        Dim groupId As Integer = GetOrInsertProjectGroupNamed("Calc group")
        ' This project is marked fully accurate below. PctAccurate = 1 must show as "100.0%" in
        ' the list's accuracy column.
        Dim converted As Integer = InsertOrFindProject(WriteConsoleProject(NewFolder()))
        ' The file path is kept as well as the id. The file is deleted later, and its folder name
        ' is what the path screen searches for.
        Dim goneFile As String = WriteConsoleProject(NewFolder())
        Dim gone As Integer = InsertOrFindProject(goneFile)
        InsertProjectGroupProject(groupId, converted)
        InsertProjectGroupProject(groupId, gone)
        ExecSql("UPDATE Project SET PctAccurate = 1 WHERE Id = ?", converted)
        ' The project row stays in the database and in the group; only its file is gone. The
        ' missing-projects screen is what removes it from the group.
        File.Delete(goneFile)
        ' A compiler error of the group's project, and one of a project outside the group.
        InsertCompilerError(converted, 0, GetCompilerErrorTypeId("CS0103", False), 0, 0, "CS0103", "The name 'x' does not exist", "Module1.cs", False, 3, 3, "x", "x;", "x;", 0, 0, 0)
        ' This error belongs to a project never added to the group. CS1002 must not reach the
        ' group's error code list, which is asserted to hold CS0103 alone.
        InsertCompilerError(InsertOrFindProject(WriteConsoleProject(NewFolder())), 0, GetCompilerErrorTypeId("CS1002", False), 0, 0, "CS1002", "; expected", "Other.cs", False, 1, 1, "", "", "", 0, 0, 0)

        ' The modal tools are answered as a user would: the missing-projects screen scans and removes, the path screen
        ' replaces the removed project's folder name (its message boxes answered Yes/OK), the others are closed.
        Dim opened As New List(Of Type)
        ' The path screen is filled and replaced only once. Once this flag is set, the next tick
        ' that finds the screen falls through, records it in opened and closes it, so it is
        ' recorded a single time.
        Dim replaced As Boolean = False
        ' A Windows Forms timer ticks on the UI thread, so it keeps running inside the modal loops
        ' that the menu clicks below start. That is how each modal screen gets answered.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' OpenForms keeps forms in the order they were opened. The
                                        ' last modal one is the innermost, such as a message box
                                        ' shown over a tool screen.
                                        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(m) m.Modal)
                                        If f Is Nothing Then Exit Sub
                                        ' Forms from the Windows Forms assembly itself, rather
                                        ' than the program's own screens, are answered with their
                                        ' accept button.
                                        If f.GetType().Assembly Is GetType(Form).Assembly Then
                                            f.AcceptButton.PerformClick()
                                            Exit Sub
                                        ElseIf TypeOf f Is frmFindReplaceProjectPath AndAlso Not replaced Then
                                            ' Replace runs after this tick, so that the next ticks answer its message boxes.
                                            If Field(Of TextBox)(f, "txtReplaceWith").Text = "" Then
                                                ' Only the deleted project's folder name is searched
                                                ' for. Replacing it with "moved" makes that
                                                ' project's stored name end in moved\Proj1.vbproj,
                                                ' which is checked later.
                                                Field(Of TextBox)(f, "txtSearchFor").Text = Path.GetFileName(Path.GetDirectoryName(goneFile))
                                                Field(Of TextBox)(f, "txtReplaceWith").Text = "moved"
                                                f.BeginInvoke(New MethodInvoker(Sub()
                                                                                    Field(Of Button)(f, "btnReplace").PerformClick()
                                                                                    ' The flag is set only after the click returns.
                                                                                    ' Ticks that run during the click, while its message
                                                                                    ' boxes are up, still see it unset and leave the
                                                                                    ' screen open.
                                                                                    replaced = True
                                                                                End Sub))
                                            End If
                                            Exit Sub
                                        End If
                                        ' Every program screen the timer closes is recorded in the
                                        ' order it was met. The expected sequence is the four
                                        ' modal tools, in menu order.
                                        opened.Add(f.GetType())
                                        If TypeOf f Is frmFindMissingProjects Then
                                            ' Rescan finds the project whose file was deleted, and
                                            ' Remove All takes it out of the group. This is what
                                            ' drops the group list from two rows to one.
                                            Field(Of Button)(f, "btnRescan").PerformClick()
                                            Field(Of Button)(f, "btnRemoveAll").PerformClick()
                                        End If
                                        f.Close()
                                    End Sub
            ' The timer is started before the group window is shown, so it is already running when
            ' the first modal tool opens.
            closer.Start()
            Using group As New frmMultipleProjects(groupId)
                group.Show()
                ' DoEvents lets the window's load run and fill its list before it is read.
                Application.DoEvents()
                Dim list As ListView = Field(Of ListView)(group, "lvProjects")
                Assert.Equal(2, list.Items.Count)
                ' Rows carry their project Id in Tag, which is how the converted project's row is
                ' found regardless of the list's order.
                Dim convertedRow As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = converted)
                ' The column is found by its header's index rather than by a fixed position.
                Assert.Equal("100.0%", convertedRow.SubItems(Field(Of ColumnHeader)(group, "chPctAccurate").Index).Text)

                ' Each click of a modal tool returns only after the timer has closed that tool.
                ' The non-modal screens stay open and are looked up afterwards among the open
                ' forms.
                For Each name As String In {"compilerErrorCodesInListToolStripMenuItem", "compilerErrorTextsInListToolStripMenuItem", "mnuVBCompilerErrors", "mnuCompileVBProjects",
                                            "determineVbVersionToolStripMenuItem", "ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem", "findReplaceInProjectPathToolStripMenuItem",
                                            "FindProjectPathsInListWhichDontExistToolStripMenuItem"}
                    Field(Of ToolStripMenuItem)(group, name).PerformClick()
                    Application.DoEvents()
                Next
                Field(Of ToolStripButton)(group, "btnGroupStats").PerformClick()

                ' The open forms are copied once, so the screens can be searched and closed while
                ' the collection changes.
                Dim screens = Application.OpenForms.Cast(Of Form).ToList()
                Dim codes As ListView = Field(Of ListView)(screens.First(Function(f) TypeOf f Is frmCompileErrorsForGroup), "ErrorCodesListView")
                ' Only CS0103 is listed. CS1002 belongs to a project outside the group.
                Assert.Equal({"CS0103"}, codes.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                ' The path screen's replace changed the stored project name, not just what the
                ' screen shows.
                Assert.EndsWith(Path.Combine("moved", "Proj1.vbproj"), ExecSqlReturnFirstString("SELECT Name FROM Project WHERE Id = ?", gone))
                Assert.Contains(screens, Function(f) TypeOf f Is frmCompilerErrorTextForGroup AndAlso f.Text.EndsWith("Calc group"))
                Assert.Contains(screens, Function(f) TypeOf f Is frmVBErrors)
                ' The order matches the menu order above: the version, extract, path and
                ' missing-projects tools.
                Assert.Equal({GetType(frmDetermineVBVersion), GetType(frmExtractIntoNewProjectGroup), GetType(frmFindReplaceProjectPath), GetType(frmFindMissingProjects)}, opened.ToArray())

                ' Without Visual Studio here, the VB compile screen says so for each project.
                Dim compile As Form = screens.First(Function(f) TypeOf f Is frmCompileVB)
                ' The compile screen was opened before the missing-projects tool removed a
                ' project, so its list still holds both projects. That is why the unsuccessful
                ' count is 2.
                Field(Of Button)(compile, "btnCompile").PerformClick()
                Assert.Equal("2", Field(Of Label)(compile, "lblUnsuccessful").Text)
                Assert.EndsWith("is not installed", Field(Of ListView)(compile, "lvProjects").Items(0).Text)

                ' The project whose file was removed is gone from the group and from the list.
                Assert.Equal(1, list.Items.Count)
                Assert.Equal(1, GetProjectsInProjectGroup(groupId).Count)
                ' The group window is left for its Using block to dispose; every other screen
                ' still open is closed here.
                For Each f As Form In screens.Where(Function(s) s IsNot group)
                    f.Close()
                Next
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheGroupsCompilerErrorTextsListEachTextWithItsCountAndRows()
        OpenNewDatabase()
        Dim groupId As Integer = GetOrInsertProjectGroupNamed("Texts group")
        Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(NewFolder()))
        InsertProjectGroupProject(groupId, projectId)
        ' One error with VB line text "Missing()" gives one text row. Its code and text are
        ' followed by two counts, each 1.
        InsertCompilerError(projectId, 0, GetCompilerErrorTypeId("CS0103", False), 0, 0, "CS0103", "The name 'Missing' does not exist", "Module1.cs", False, 3, 3, "Missing()", "Missing();", "Missing();", 0, 0, 0)
        Using texts As New frmCompilerErrorTextForGroup(groupId)
            texts.Show()
            Application.DoEvents()
            Dim list As ListView = Field(Of ListView)(texts, "lvErrorText")
            Assert.Equal({"CS0103", "The name 'Missing' does not exist", "1", "1"}, list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text).ToArray())
            Assert.Equal("1", Field(Of ToolStripLabel)(texts, "lblCompilerErrors").Text)
            ' Selecting a text row fills lvErrors with that text's rows. Subitem 2 holds the VB
            ' line text given to InsertCompilerError.
            list.Items(0).Selected = True
            Application.DoEvents()
            Assert.Equal("Missing()", Field(Of ListView)(texts, "lvErrors").Items(0).SubItems(2).Text)
        End Using

        ' The rows of a picked text are only those of its number and text: not an error of another number whose text holds it, nor a text that the LIKE wildcard _ would match.
        InsertCompilerError(projectId, 0, GetCompilerErrorTypeId("CS0234", False), 0, 0, "CS0234", "In N: The name 'Missing' does not exist", "Module1.cs", False, 4, 4, "N.Missing()", "N.Missing();", "N.Missing();", 0, 0, 0)
        ' 'My_Type' and 'MyXType' differ only where the first has '_'. A LIKE match of one text
        ' would bring in the other's row.
        InsertCompilerError(projectId, 0, GetCompilerErrorTypeId("CS0246", False), 0, 0, "CS0246", "The type 'My_Type' could not be found", "Module1.cs", False, 5, 5, "Dim t As My_Type", "My_Type t;", "My_Type t;", 0, 0, 0)
        InsertCompilerError(projectId, 0, GetCompilerErrorTypeId("CS0246", False), 0, 0, "CS0246", "The type 'MyXType' could not be found", "Module1.cs", False, 6, 6, "Dim t As MyXType", "MyXType t;", "MyXType t;", 0, 0, 0)
        Using texts As New frmCompilerErrorTextForGroup(groupId)
            texts.Show()
            Application.DoEvents()
            Dim list As ListView = Field(Of ListView)(texts, "lvErrorText")
            Dim rows As ListView = Field(Of ListView)(texts, "lvErrors")
            For Each vbLine As String In {"Missing()", "N.Missing()", "Dim t As My_Type", "Dim t As MyXType"}
                ' Each text is found through its row's VB line, then its row in the text list is
                ' selected.
                Dim errorText As String = ExecSqlReturnFirstString("SELECT ErrorText FROM CompilerError WHERE VBLineText = ?", vbLine)
                ' Clearing first keeps exactly one text selected, so lvErrors shows the rows of
                ' that text alone.
                list.SelectedItems.Clear()
                list.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = errorText).Selected = True
                Application.DoEvents()
                ' Each text must list exactly one row, its own. For example, picking CS0103's text
                ' must not also list "N.Missing()", whose CS0234 text contains it.
                Assert.Equal({vbLine}, rows.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TheCompileToolReadsABuildWithTenFailedProjectsAsFailed()
        ' modVbtocs is Friend in the program: the compile tool's reader of devenv's results file is reached by reflection.
        Dim read As Reflection.MethodInfo = GetType(ModCommon).Assembly.GetType("vbtocs.modVbtocs").GetMethod("CompileResultFromResultsFile")
        Dim results As String = NewFolder() & "compilerresults_1.txt"
        ' A failed count of 10 must read as Fail. The second file, with 1 succeeded and 0 failed,
        ' must read as Success.
        File.WriteAllText(results, "========== Build: 0 succeeded, 10 failed, 0 up-to-date, 0 skipped ==========" & vbCrLf)
        ' The target passed to Invoke is Nothing because module members are Shared. ToString of
        ' the result gives the enum member's name.
        Assert.Equal("Fail", read.Invoke(Nothing, New Object() {results}).ToString())
        File.WriteAllText(results, "========== Build: 1 succeeded, 0 failed, 0 up-to-date, 0 skipped ==========" & vbCrLf)
        Assert.Equal("Success", read.Invoke(Nothing, New Object() {results}).ToString())
    End Sub

    <Fact>
    Public Sub TheGroupsCompilerErrorCodesListTheChosenCodesErrorsAndOpenItsProjects()
        OpenNewDatabase()
        Dim groupId As Integer = GetOrInsertProjectGroupNamed("Codes group")
        Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(NewFolder()))
        InsertProjectGroupProject(groupId, projectId)
        InsertCompilerError(projectId, 0, GetCompilerErrorTypeId("CS0103", False), 0, 0, "CS0103", "The name 'x' does not exist", "Module1.cs", False, 3, 3, "x", "x;", "x;", 0, 0, 0)
        Using codes As New frmCompileErrorsForGroup(groupId)
            codes.Show()
            Application.DoEvents()
            ' Selecting the code fills ErrorsListView with the projects that have it.
            Field(Of ListView)(codes, "ErrorCodesListView").Items(0).Selected = True
            Application.DoEvents()
            ' The errors list: the project with the code and its count.
            Dim projectName As String = ExecSqlReturnFirstString("SELECT Name FROM Project WHERE Id = ?", projectId)
            ' An error row shows the project's stored name, the code, and the number of errors
            ' with that code, here 1.
            Assert.Equal({projectName, "CS0103", "1"}, Field(Of ListView)(codes, "ErrorsListView").Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text).ToArray())
            ' A double-click on the projects list, or on the project's row of the errors list, opens the results window of that project.
            For Each listName As String In {"ProjectsListView", "ErrorsListView"}
                Dim list As ListView = Field(Of ListView)(codes, listName)
                list.Items(0).Selected = True
                ' OnDoubleClick is Protected, so it is called by reflection. It raises DoubleClick
                ' as a user's double-click would.
                GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
                Application.DoEvents()
                ' SingleOrDefault throws if two results windows are open. Each one is closed
                ' before the next list is tried.
                Dim results As frmProjectConversionResults = Application.OpenForms.OfType(Of frmProjectConversionResults)().SingleOrDefault()
                Assert.NotNull(results)
                Assert.Equal(projectId, results.ProjectId)
                results.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TheGroupToolsScansRunOneAtATimeAndCountAfresh()
        OpenNewDatabase()
        Dim groupId As Integer = GetOrInsertProjectGroupNamed("Scan group")
        Dim projectIds As New List(Of Integer)
        Dim projectFiles As New List(Of String)
        ' Three projects, each in its own folder because every one is written as Proj1.vbproj.
        For i As Integer = 1 To 3
            projectFiles.Add(WriteConsoleProject(NewFolder()))
            projectIds.Add(InsertOrFindProject(projectFiles.Last()))
            InsertProjectGroupProject(groupId, projectIds.Last())
        Next
        ' Extract by source code, clicked a second time on the same screen, runs again and counts afresh.
        Using extract As New frmExtractIntoNewProjectGroup With {.SourceProjectGroupName = "Scan group"}
            extract.ProjectNames.AddRange(projectFiles)
            extract.Show()
            Application.DoEvents()
            Field(Of TextBox)(extract, "txtTargetProjectGroup").Text = "Writers"
            ' Every project's Module1.vb holds a Console.WriteLine call, so this criterion matches
            ' all three.
            Field(Of TextBox)(extract, "txtCriteria").Text = "*Console.WriteLine*"
            Field(Of ComboBox)(extract, "cboApplyCriteriaTo").Text = "Source code"
            For i As Integer = 1 To 2
                Field(Of Button)(extract, "btnExtract").PerformClick()
                ' The second click must show the same 3 and 3. Totals carried over from the first
                ' run would show larger numbers.
                Assert.Equal({"Done extracting the projects", "3", "3"}, {Field(Of ToolStripStatusLabel)(extract, "ToolStripStatusLabel1").Text, Field(Of Label)(extract, "lblNbrTargetProjects").Text, Field(Of Label)(extract, "lblNbrSourceVbFiles").Text})
            Next
            ' Asking for "Writers" returns the group the extract filled, which holds three
            ' projects after two runs.
            Assert.Equal(3, GetProjectsInProjectGroup(GetOrInsertProjectGroupNamed("Writers")).Count)
        End Using

        ' Two of the three project files are removed, so the scans below see two missing files.
        File.Delete(projectFiles(1))
        File.Delete(projectFiles(2))

        ' A second Rescan clicked while the first one runs (it pumps messages between rows) does not start inside it.
        Using missing As New frmFindMissingProjects With {.ProjectGroupId = groupId}
            missing.Show()
            Application.DoEvents()
            Dim rescan As Button = Field(Of Button)(missing, "btnRescan")
            ' The queued click runs while the first scan pumps messages. The status still shows
            ' one run's result.
            missing.BeginInvoke(New MethodInvoker(AddressOf rescan.PerformClick))
            rescan.PerformClick()
            Application.DoEvents()
            Assert.Equal("2 projects completed", Field(Of Label)(missing, "lblStatus").Text)
        End Using

        ' The same for the VB version screen; a second scan also resets the VB 2013 row (row 6) it no longer finds.
        File.WriteAllText(projectFiles(0), File.ReadAllText(projectFiles(0)).Replace("ToolsVersion=""15.0""", "ToolsVersion=""12.0"""))
        Using versions As New frmDetermineVBVersion
            versions.ProjectGroupIds.AddRange(projectIds)
            versions.Show()
            Application.DoEvents()
            Dim scan As Button = Field(Of Button)(versions, "btnScan")
            ' As with Rescan, a second Scan click is queued to run while the first scan pumps
            ' messages.
            versions.BeginInvoke(New MethodInvoker(AddressOf scan.PerformClick))
            scan.PerformClick()
            Application.DoEvents()
            Dim rows As ListView.ListViewItemCollection = Field(Of ListView)(versions, "LvVersions").Items
            Assert.Equal({"1", "2"}, {rows(6).SubItems(2).Text, rows(5).SubItems(2).Text})
            ' With all three files gone, a third scan must put row 6 back to 0 and row 5 to 3.
            ' Keeping row 6's earlier 1 would fail this.
            File.Delete(projectFiles(0))
            scan.PerformClick()
            Assert.Equal({"0", "3"}, {rows(6).SubItems(2).Text, rows(5).SubItems(2).Text})
        End Using

        ' Cancel, clicked while a scan runs, closes the screen and ends the scan after the project at hand.
        Using versions As New frmDetermineVBVersion
            versions.ProjectGroupIds.AddRange(projectIds)
            versions.Show()
            Application.DoEvents()
            Dim cancel As Button = Field(Of Button)(versions, "BtnCancel")
            ' Cancel is queued before Scan is clicked, so it runs inside the scan's message
            ' pumping, not after the scan.
            versions.BeginInvoke(New MethodInvoker(AddressOf cancel.PerformClick))
            Field(Of Button)(versions, "btnScan").PerformClick()
            Assert.False(versions.Visible)
            ' Only one project was counted, not three, so the scan stopped after the project it
            ' had in hand.
            Assert.Equal(1, versions.NewUndetermined)
        End Using
    End Sub

    ''' <summary>
    ''' A control of a window's designer, by its field name (Friend in the program).
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal frm As Form, ByVal name As String) As T
        ' The designer's WithEvents controls compile to properties, which is why GetProperty finds
        ' them. CType throws if the control is not of type T.
        Return CType(frm.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(frm), T)
    End Function

End Class
