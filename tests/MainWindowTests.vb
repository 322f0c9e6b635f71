' The program's main window as its start opens it: tiles, the recent projects of the Convert menu, and the settings saved on closing.
Public Class MainWindowTests

    <Fact>
    Public Sub TheMainWindowShowsItsTilesAndRecentProjectsAndSavesTheSettingsOnClosing()
        Dim folder As String = OpenNewSharedDatabase()
        ' The two settings this test changes are saved here and restored in Finally, so other
        ' tests see the originals.
        Dim savedAgreed As Boolean = ApplicationSettings.LicenseAgreed
        Dim savedProcesses As Integer = ApplicationSettings.NbrParallelProcesses
        Try
            ApplicationSettings.LicenseAgreed = True
            SaveSettings()
            Dim projectId As Integer = InsertOrFindProject(WriteConsoleProject(folder))
            ' A finished status with a conversion date of now makes this project appear among the
            ' Convert menu's recent projects.
            ExecSql("UPDATE Project SET ProjectStatusId = ?, LastConvertedDate = ? WHERE Id = ?", CInt(ProjectStatus.Conversion_Finished), Now, projectId)

            ' The trial's nag screen is modal: a timer answers it as a user would, by closing it.
            Dim nagScreensClosed As Integer = 0
            Using closer As New Timer With {.Interval = 200}
                AddHandler closer.Tick, Sub()
                                            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                ' Counting each close lets the test check that
                                                ' exactly one nag screen opened.
                                                If TypeOf f Is frmNagScreen Then f.Close() : nagScreensClosed += 1
                                            Next
                                        End Sub
                closer.Start()
                Using main As New frmMain
                    main.Show()
                    Application.DoEvents()
                    Assert.Equal(1, nagScreensClosed)

                    ' AllControls walks nested containers, so tiles placed inside panels are found
                    ' too.
                    Dim tiles = AllControls(main).OfType(Of HighlightPanel.HighlightPanel)().ToList()
                    Assert.Equal(6, tiles.Count)
                    Assert.True(tiles.All(Function(t) t.Visible))

                    Dim recent As ToolStripMenuItem = MenuItem(main, "GetMenuItem23")
                    recent.ShowDropDown()
                    Assert.Equal("Proj1.vbproj", MenuItem(main, "GetMenuItem24").Text)
                    ' With only one converted project, the next recent-project item stays hidden.
                    Assert.False(MenuItem(main, "GetMenuItem25").Visible)
                    recent.HideDropDown()

                    ApplicationSettings.NbrParallelProcesses = savedProcesses + 2
                    main.Close()
                End Using
            End Using
            ' Zeroing the value and reloading the settings proves the closed window saved
            ' savedProcesses + 2. It does not just still hold it in memory.
            ApplicationSettings.NbrParallelProcesses = 0
            InitializeSettings()
            Assert.Equal(savedProcesses + 2, ApplicationSettings.NbrParallelProcesses)
        Finally
            ApplicationSettings.LicenseAgreed = savedAgreed
            ApplicationSettings.NbrParallelProcesses = savedProcesses
            ForgetSharedDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' A menu item of the window's designer, by its field name (Friend in the program).
    ''' </summary>
    Private Shared Function MenuItem(ByVal frm As Form, ByVal name As String) As ToolStripMenuItem
        Return CType(frm.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(frm), ToolStripMenuItem)
    End Function

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        ' The recursion yields each control before its children, to any depth.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

End Class
