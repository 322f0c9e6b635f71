Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _componentsContainer As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to whatever object each field holds.
    ''' Assigning a new object moves the handlers to it, and setting a field to Nothing leaves them
    ''' attached to nothing.
    ''' </summary>
    Friend WithEvents ilLinks As System.Windows.Forms.ImageList
    Friend WithEvents ilMain As System.Windows.Forms.ImageList
    ''' <summary>
    ''' FillProjectItem writes sub-items by position, while the handlers below read them through
    ''' each ColumnHeader's Index. The column order in the list and the order of FillProjectItem's
    ''' value array therefore have to agree. Each item's Tag holds its project id.
    ''' </summary>
    Friend WithEvents lvProjects As ReportListView.ReportListView
    Friend WithEvents chFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLines As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCsLines As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCsLinesInError As System.Windows.Forms.ColumnHeader
    Friend WithEvents sbMain As System.Windows.Forms.StatusBar
    Friend WithEvents fbdProjects As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofdSolution As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ofdProject As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuAddProject As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddProjectsInFolder As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddProjectsInSolution As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveSelectedProjects As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator4 As System.Windows.Forms.MenuItem
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuCheckSelected_Projects As System.Windows.Forms.MenuItem
    Friend WithEvents sbpNbrProjects As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpPathName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chProblems As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNotes As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPctAccurate As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The sub-item under this column holds the VB project's full path. The status bar, the open,
    ''' Explorer and export handlers, and the VB compile list all take the path from here rather
    ''' than from the database.
    ''' </summary>
    Friend WithEvents chFullName As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' ExportProjectList_Click presets this dialog's FileName to the group name plus ".txt" before
    ''' showing it.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnAddProjectToList As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAddProjectToList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddProjectsInFolderAndSubfolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddProjectsInASolution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConvertAllProjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnConvertSelectedProjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnProjectDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenCSharpProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenVBProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DeleteThisProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportProjectListFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportProjectListToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProjectsByProjectStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ProjectReport_Click starts from ByProjectName, so this item gets that report without a test
    ''' of its own.
    ''' </summary>
    Friend WithEvents ProjectsByProjectNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsByNumberOfPotentialProblemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsBuNumberOfConversionNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConversionNotesInListBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionNotesInListByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' NotesReport_Click starts from GroupNotesReportType.ByProjectName, so this item needs no
    ''' branch of its own.
    ''' </summary>
    Friend WithEvents ConversionNotesInListByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ErrorsReport_Click reaches this item through its Else branch, which prints by project name.
    ''' </summary>
    Friend WithEvents CCompilerErrorsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CCompilerErrorsByErrorCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjectsByCompilerErrors As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The text under this column is turned back into a VisualStudioVersionEnum by
    ''' VisualStudioVersionFromString wherever a handler needs a project's version. So whatever
    ''' FillProjectItem or UpdateProject writes here decides which Visual Studio is used to open or
    ''' build the project.
    ''' </summary>
    Friend WithEvents chVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmLvProjects As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ProjectDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenConvertedCProjectToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenOriginalVBNetProjectToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveSelectedProjectsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertSelectedProjectsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenVBProjectFileInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenCSharpProjectFileInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenVBProjectInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenCSharpProjectInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGroupStats As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExplorerHere As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExplorerHere1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindProjectPathsInListWhichDontExistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SetVersion_Click parses the clicked item's Text with VisualStudioVersionFromString. The
    ''' captions of this item, the next three and mnu2013 therefore act as the version values
    ''' themselves.
    ''' </summary>
    Friend WithEvents mnuSet2003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSet2005 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSet2008 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSet2010 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2005 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2008 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2010 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompileVBProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAddExistingProjectsContainingCompilerErrors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompileCSharpProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllIssuesByProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllIssuesBySeverity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepFileUtility As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAddAllProjectsInDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionOptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConvertMultipleComputers As System.Windows.Forms.ToolStripButton
    Friend WithEvents MakeSelectedProjectsPartOfTestSuiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnConvertErrors As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu2013 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVBCompilerErrors As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' For an item that already has all its sub-items, FillProjectItem leaves this column and
    ''' chCSharpCompile unchanged. Compile results written by UpdateProject or
    ''' CompileCSharpProjects_Click therefore survive a re-read of the row.
    ''' </summary>
    Friend WithEvents chVBCompile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCSharpCompile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chConversionTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents chComments As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddCommentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuConvertSelectedInstantCSharp As System.Windows.Forms.ToolStripMenuItem

#Region " Global Declarations "

    ''' <summary>
    ''' This is 0 until something assigns it.
    ''' </summary>
    Private _groupId As Integer
    ''' <summary>
    ''' This is Nothing until assigned, so calling a String member on it before then throws
    ''' NullReferenceException, although VB's = comparison treats Nothing as equal to "".
    ''' </summary>
    Private _listName As String
    ''' <summary>
    ''' The default comparer for String keys is ordinal and case-sensitive, so two paths that differ
    ''' only in letter case or in slash direction are separate keys. Add throws ArgumentException
    ''' for a key already present, assigning through the indexer replaces the stored value, and a
    ''' Nothing key throws ArgumentNullException.
    ''' </summary>
    Private _pathToNameMap As New Dictionary(Of String, String)
    ''' <summary>
    ''' With VB's default integer overflow checking, going past Integer.MaxValue (2,147,483,647)
    ''' throws OverflowException instead of wrapping to a negative number.
    ''' </summary>
    Private _itemCounter As Integer
    ''' <summary>
    ''' The same overflow rule as _itemCounter applies here.
    ''' </summary>
    Private _refreshCounter As Integer

#End Region

#Region " Starting and Ending a Form "

    ''' <summary>
    ''' This constructor never calls EditExistingProjectGroup, so _groupId keeps its default of 0
    ''' and both dictionaries start empty.
    ''' </summary>
    Public Sub New()
        ' The Form base constructor runs first, before InitializeComponent creates and wires the
        ' controls.
        MyBase.New()

        ' This call is required for the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' projectGroupId is passed on unchecked, so 0 or a negative value reaches
    ''' EditExistingProjectGroup as is.
    ''' </summary>
    Public Sub New(ByVal projectGroupId As Integer)
        ' Me.New() has to stay the first statement, because VB accepts a chained constructor call
        ' only there. It is also what runs InitializeComponent for this overload.
        Me.New()

        ' This runs only after the chained constructor has finished InitializeComponent, so the
        ' controls declared above already exist when it executes.
        EditExistingProjectGroup(projectGroupId)

    End Sub

#End Region

#Region " Project Group "

    ''' <summary>
    ''' Takes the group whose projects the window shows when it loads. A group id that does not
    ''' exist shows an empty list under no name.
    ''' </summary>
    Private Sub EditExistingProjectGroup(ByVal projectGroupId As Integer)
        Try
            ' The id is stored before the name lookup. If GetProjectGroupName throws, _groupId is
            ' already set and only the title keeps its designer text.
            _groupId = projectGroupId
            _listName = GetProjectGroupName(projectGroupId)
            ' VB's & treats Nothing as an empty string, so a group with no name still gives the
            ' title "Project Group: ".
            Me.Text = "Project Group: " & _listName
        Catch ex As Exception
            ' An exception from the lookup is caught here and passed to HandleException, instead
            ' of leaving the constructor directly.
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The list is filled on Load, after the constructor has set _groupId. A form made with the
    ''' parameterless constructor loads the rows for group 0.
    ''' </summary>
    Private Sub frmMultipleProjects_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the list from the database; the selection is kept by project id.
    ''' </summary>
    Private Sub RefreshProjectList()
        ' The selection is saved as project ids before Items.Clear discards the items and their
        ' Selected state. For example, if ids 5 and 9 are selected, the new items tagged 5 and 9
        ' are selected again; an id no longer in the group simply drops out.
        Dim selected As New List(Of Integer)
        For Each item As ListViewItem In lvProjects.SelectedItems
            selected.Add(CInt(item.Tag))
        Next
        ' BeginUpdate holds back repainting while the items are rebuilt. The Finally block makes
        ' sure EndUpdate runs even if loading the rows throws.
        lvProjects.BeginUpdate()
        Try
            ' Clearing drops every sub-item, so after a refresh the compile columns hold what
            ' FillProjectItem gives a new item, not earlier compile results.
            lvProjects.Items.Clear()
            For Each row As DataRow In LoadProjectsInProjectGroup(_groupId)
                Dim item As New ListViewItem
                FillProjectItem(item, row)
                lvProjects.Items.Add(item)
                ' Selection is restored by matching Tag, which FillProjectItem set, so this test
                ' has to come after FillProjectItem.
                item.Selected = selected.Contains(CInt(item.Tag))
            Next
            lvProjects.SetColors()
        Finally
            lvProjects.EndUpdate()
        End Try
        ' The status bar is updated after EndUpdate, so the count it shows is that of the rebuilt
        ' list.
        UpdateStatusBar()
    End Sub

    ''' <summary>
    ''' One row of LoadProjectsInProjectGroup in the list's column order; the compile columns keep
    ''' what UpdateProject put there.
    ''' </summary>
    Private Sub FillProjectItem(ByVal item As ListViewItem, ByVal row As DataRow)
        ' Each position is one column in list order, taken from the row by column number. Position
        ' 0 is row column 2 and position 4 is row column 1. Row column 8 is shown as a percentage
        ' with one decimal, so 0.935 becomes about 93.5% depending on culture. Positions 10 and 11
        ' are empty strings. Row column 11 is read as seconds, so 90 becomes a TimeSpan of 1:30
        ' before it is described.
        Dim values() As String = {modVbtocs.GetString(row, 2), GetInteger(row, 3).ToString, GetInteger(row, 4).ToString, GetInteger(row, 7).ToString, _
            modVbtocs.GetString(row, 1), GetInteger(row, 5).ToString, GetInteger(row, 6).ToString, FormatPercent(GetDouble(row, 8), 1), _
            modVbtocs.GetString(row, 9), modVbtocs.GetString(row, 10), "", "", TimeSpanShortDescription(TimeSpan.FromSeconds(GetDouble(row, 11))), modVbtocs.GetString(row, 12)}
        ' The item's Text is sub-item 0, which is why the loop starts at 1.
        item.Text = values(0)
        For i As Integer = 1 To values.Length - 1
            ' A new ListViewItem starts with a single sub-item, its Text. So for an item built by
            ' RefreshProjectList, each value from position 1 on is appended in order. For an
            ' existing item passed in by UpdateProject, values are overwritten in place.
            If item.SubItems.Count <= i Then
                item.SubItems.Add(values(i))
            ElseIf i <> chVBCompile.Index AndAlso i <> chCSharpCompile.Index Then
                item.SubItems(i).Text = values(i)
            End If
        Next
        ' The id comes from row column 0. FindProjectItem, SelectedProjectIds and the selection
        ' restore all read it back with CInt.
        item.Tag = GetInteger(row, 0)
    End Sub

    Private Sub UpdateStatusBar()
        ' The Integer count is joined to the text by &, so 12 items show "12 projects".
        sbpNbrProjects.Text = lvProjects.Items.Count & " projects"
        If lvProjects.SelectedItems.Count > 0 Then
            ' With several items selected, only the first one in SelectedItems has its path shown.
            sbpPathName.Text = lvProjects.SelectedItems(0).SubItems(chFullName.Index).Text
        Else
            sbpPathName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Called by the conversion windows when a project of this group has been converted: its row
    ''' is read again and the compile results are shown.
    ''' </summary>
    Public Sub UpdateProject(ByVal projectId As Integer, ByVal versionString As String, ByVal lines As Integer, ByVal csLines As Integer, ByVal count As Integer, ByVal vbErrors As Integer, ByVal targetErrors As Integer, ByVal pctAccurate As Double, ByVal time As Double)
        Try
            ' If the project is not in this window's list, for example because it was removed
            ' while a conversion ran, the update is dropped.
            Dim item As ListViewItem = FindProjectItem(projectId)
            If item Is Nothing Then Exit Sub
            ' Only this project's row is re-read. If no row comes back, the item keeps its old
            ' values, but the explicit values below are still written.
            Dim rows As DataRowCollection = LoadProjectsInProjectGroup(_groupId, projectId)
            If rows.Count > 0 Then FillProjectItem(item, rows(0))
            ' The parameters are written after FillProjectItem, so for these columns they win over
            ' what the database row holds.
            item.SubItems(chVersion.Index).Text = versionString
            item.SubItems(chLines.Index).Text = lines.ToString
            item.SubItems(chCsLines.Index).Text = csLines.ToString
            item.SubItems(chProblems.Index).Text = count.ToString
            ' A count of 0 shows "OK" and 3 shows "3 errors". IIf builds both strings and returns
            ' an Object, which is converted to the Text string.
            item.SubItems(chVBCompile.Index).Text = IIf(vbErrors = 0, "OK", vbErrors & " errors")
            item.SubItems(chCSharpCompile.Index).Text = IIf(targetErrors = 0, "OK", targetErrors & " errors")
            item.SubItems(chPctAccurate.Index).Text = FormatPercent(pctAccurate, 1)
            ' The time is in seconds; 125.5 becomes a TimeSpan of 2 minutes 5.5 seconds before it
            ' is described.
            item.SubItems(chConversionTime.Index).Text = TimeSpanShortDescription(TimeSpan.FromSeconds(time))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This is a linear search through the list. The first item whose Tag matches is returned, and
    ''' Nothing is returned when none does.
    ''' </summary>
    Private Function FindProjectItem(ByVal projectId As Integer) As ListViewItem
        For Each item As ListViewItem In lvProjects.Items
            If CInt(item.Tag) = projectId Then Return item
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The ids come back in the list's own item order, not in the order the user clicked them.
    ''' </summary>
    Private Function SelectedProjectIds() As List(Of Integer)
        Dim result As New List(Of Integer)
        For Each item As ListViewItem In lvProjects.SelectedItems
            result.Add(CInt(item.Tag))
        Next
        Return result
    End Function

    ''' <summary>
    ''' The first selected project, or 0 after telling the user to select one.
    ''' </summary>
    Private Function SelectedProjectId() As Integer
        ' Callers treat a return of 0 as "no selection" and stop. The message box has already been
        ' shown by then, so callers show nothing more.
        If lvProjects.SelectedItems.Count = 0 Then
            MsgBox("Select a project first.", MsgBoxStyle.Information, "No Project Selected")
            Return 0
        End If
        ' With several items selected, the first one in SelectedItems is used.
        Return CInt(lvProjects.SelectedItems(0).Tag)
    End Function

    ''' <summary>
    ''' Each element is cast to String by the For Each. A String array from a dialog, a GetFiles
    ''' result and a List(Of String) all work; an element of another type fails the cast.
    ''' </summary>
    Private Sub AddProjects(ByVal projectFileNames As IEnumerable)
        ' The busy cursor is restored in the Finally block. If an insert throws partway, the
        ' earlier inserts stay, the refresh is skipped, and the exception goes on to the caller's
        ' handler.
        MouseBusy()
        Try
            For Each fileName As String In projectFileNames
                InsertProjectGroupProject(_groupId, fileName)
            Next
            ' The list is re-read once after all inserts, not after each file.
            RefreshProjectList()
        Finally
            MouseNormal()
        End Try
    End Sub

#End Region

#Region " Menus and Buttons "

    ''' <summary>
    ''' Changing the selection refreshes the path shown in the status bar.
    ''' </summary>
    Private Sub lvProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjects.SelectedIndexChanged
        UpdateStatusBar()
    End Sub

    Private Sub AddProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddProjects.Click
        Try
            ' Every file name the dialog returns is added in one AddProjects call.
            If ofdProject.ShowDialog(Me) = DialogResult.OK Then AddProjects(ofdProject.FileNames)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub AddProjectsInFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddProjectsInFolderAndSubfolders.Click
        Try
            If fbdProjects.ShowDialog(Me) = DialogResult.OK Then
                ' Subfolders are searched at every depth. The whole file array is built before any
                ' insert, so if a folder cannot be read, the search throws and nothing is added.
                AddProjects(IO.Directory.GetFiles(fbdProjects.SelectedPath, "*.vbproj", IO.SearchOption.AllDirectories))
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub AddProjectsInSolution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddProjectsInASolution.Click
        Try
            If ofdSolution.ShowDialog(Me) = DialogResult.OK Then
                ' The project names are taken from the chosen solution before any of them is
                ' inserted.
                AddProjects(New SolutionFile(ofdSolution.FileName).VBProjectFileNames())
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub AddAllProjectsInDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddAllProjectsInDatabase.Click
        Try
            MouseBusy()
            ' Projects are inserted by id here, not by file name, and every row of the Project
            ' table is added. MouseBusy runs inside the Try, so the Finally block restores the
            ' cursor even if the query fails.
            For Each row As DataRow In ExecSqlReturnDataRows("SELECT Id FROM Project")
                InsertProjectGroupProject(_groupId, GetInteger(row, 0))
            Next
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        Finally
            MouseNormal()
        End Try
    End Sub

    Private Sub AddProjectsWithCompilerErrors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddExistingProjectsContainingCompilerErrors.Click
        Try
            MouseBusy()
            ' This is the same insert loop as above, limited to projects whose stored Errors count
            ' is above zero.
            For Each row As DataRow In ExecSqlReturnDataRows("SELECT Id FROM Project WHERE Errors > 0")
                InsertProjectGroupProject(_groupId, GetInteger(row, 0))
            Next
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        Finally
            MouseNormal()
        End Try
    End Sub

    Private Sub RemoveSelectedProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveSelectedProjectsToolStripMenuItem1.Click
        Try
            ' The ids are collected before asking, so the count in the prompt matches what is
            ' deleted. With 3 selected the prompt reads "Remove the 3 selected projects from the
            ' group?".
            Dim ids As List(Of Integer) = SelectedProjectIds()
            If ids.Count = 0 Then Exit Sub
            ' Any answer other than Yes, including closing the box, leaves the group unchanged.
            If MsgBox("Remove the " & ids.Count & " selected projects from the group?", MsgBoxStyle.YesNo, "Remove Projects") <> MsgBoxResult.Yes Then Exit Sub
            For Each id As Integer In ids
                ' Each id is removed from this group only. The message in
                ' DeleteThisProjectList_Click says projects stay in the database when a group is
                ' deleted.
                DeleteProjectGroupProject(_groupId, id)
            Next
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ConvertAllProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvertAllProjects.Click
        Try
            ' The projects to convert come from the group's membership in the database, not from
            ' the items currently shown.
            ConvertProjects(GetProjectsInProjectGroup(_groupId))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ConvertSelectedProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvertSelectedProjects.Click, ConvertSelectedProjectsToolStripMenuItem1.Click
        Try
            ' The key is the project id. The version comes from the Version column's text as it is
            ' shown now.
            Dim projects As New Dictionary(Of Integer, VisualStudioVersionEnum)
            For Each item As ListViewItem In lvProjects.SelectedItems
                projects.Add(CInt(item.Tag), VisualStudioVersionFromString(item.SubItems(chVersion.Index).Text))
            Next
            ConvertProjects(projects)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ConvertProjects(ByVal projects As Dictionary(Of Integer, VisualStudioVersionEnum))
        ' With nothing to convert, no conversion window is opened.
        If projects.Count = 0 Then
            MsgBox("There are no projects to convert.", MsgBoxStyle.Information, "Convert Projects")
            Exit Sub
        End If
        ' Show is modeless, so this window stays open and usable while the conversion window runs.
        Dim f As New frmConvertingMultipleProjects(projects, Me)
        f.Show()
    End Sub

    ''' <summary>
    ''' Double-clicking the list opens the same details window as the button and the context menu
    ''' item.
    ''' </summary>
    Private Sub ProjectDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProjectDetails.Click, ProjectDetailsToolStripMenuItem1.Click, lvProjects.DoubleClick
        Try
            Dim id As Integer = SelectedProjectId()
            If id = 0 Then Exit Sub
            ' The version passed along is parsed from the first selected item's Version column.
            Dim f As New frmProjectConversionResults(id, VisualStudioVersionFromString(lvProjects.SelectedItems(0).SubItems(chVersion.Index).Text), InitialView.Files)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The project file of the converted C# project of a project.
    ''' </summary>
    Private Function TargetProjectFileName(ByVal projectId As Integer) As String
        ' An unknown project id gives "", and the callers below pass "" on unchanged.
        Dim row As DataRow = GetProjectRow(projectId)
        If row Is Nothing Then Return ""
        ' The directory and the file name are joined with no separator added. The result is a
        ' valid path only when the stored TargetDirectory ends with one, as in "C:\Out\" &
        ' "App.csproj".
        Return modVbtocs.GetString(row, row.Table.Columns.IndexOf("TargetDirectory")) & modVbtocs.GetString(row, row.Table.Columns.IndexOf("TargetFileName"))
    End Function

    Private Sub OpenCSharpProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenCSharpProject.Click, OpenConvertedCProjectToolStripMenuItem1.Click
        Try
            Dim id As Integer = SelectedProjectId()
            If id = 0 Then Exit Sub
            Dim fileName As String = TargetProjectFileName(id)
            ' File.Exists is False for "", so a project with no row gets this same message.
            If Not IO.File.Exists(fileName) Then
                MsgBox("The project has not been converted yet.", MsgBoxStyle.Information, "No C# Project")
                Exit Sub
            End If
            ' The VB project's version is also used to choose the Visual Studio that opens the C#
            ' project.
            OpenVsProject(fileName, VisualStudioVersionFromString(lvProjects.SelectedItems(0).SubItems(chVersion.Index).Text))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OpenVBProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenVBProject.Click, OpenOriginalVBNetProjectToolStripMenuItem1.Click
        Try
            ' SelectedProjectId serves only as the guard and message here. The path itself comes
            ' from the Full Name column.
            If SelectedProjectId() = 0 Then Exit Sub
            OpenVsProject(lvProjects.SelectedItems(0).SubItems(chFullName.Index).Text, VisualStudioVersionFromString(lvProjects.SelectedItems(0).SubItems(chVersion.Index).Text))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OpenVBProjectFileInNotepad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenVBProjectFileInNotepad.Click
        Try
            If SelectedProjectId() = 0 Then Exit Sub
            OpenInNotepad(lvProjects.SelectedItems(0).SubItems(chFullName.Index).Text)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub OpenCSharpProjectFileInNotepad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenCSharpProjectFileInNotepad.Click
        Try
            Dim id As Integer = SelectedProjectId()
            If id = 0 Then Exit Sub
            OpenInNotepad(TargetProjectFileName(id))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ExplorerVBFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExplorerHere.Click
        Try
            If SelectedProjectId() = 0 Then Exit Sub
            ' The folder is the directory part of the VB project path, so "C:\Src\App\App.vbproj"
            ' opens "C:\Src\App".
            StartFile(IO.Path.GetDirectoryName(lvProjects.SelectedItems(0).SubItems(chFullName.Index).Text))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ExplorerCSharpFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExplorerHere1.Click
        Try
            Dim id As Integer = SelectedProjectId()
            If id = 0 Then Exit Sub
            ' The folder is the directory part of the C# project path built by
            ' TargetProjectFileName.
            StartFile(IO.Path.GetDirectoryName(TargetProjectFileName(id)))
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub AddComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddCommentToolStripMenuItem1.Click
        Try
            Dim ids As List(Of Integer) = SelectedProjectIds()
            If ids.Count = 0 Then Exit Sub
            ' The box is prefilled with the first selected item's comment. InputBox returns an
            ' empty string both on Cancel and when the box is cleared, and that string is then
            ' written below.
            Dim comment As String = InputBox("Comment for the " & ids.Count & " selected projects:", "Add Comment", lvProjects.SelectedItems(0).SubItems(chComments.Index).Text)
            For Each id As Integer In ids
                ' The ? placeholders are filled in order: the comment first, then the id.
                ExecSql("UPDATE Project SET Comment = ? WHERE Id = ?", comment, id)
            Next
            ' The refresh is what shows the new comment, since the list is not edited directly.
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SetVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSet2003.Click, mnuSet2005.Click, mnuSet2008.Click, mnuSet2010.Click, mnu2013.Click
        Try
            ' The version is parsed from the caption of whichever menu item was clicked.
            Dim version As VisualStudioVersionEnum = VisualStudioVersionFromString(CType(sender, ToolStripMenuItem).Text)
            For Each id As Integer In SelectedProjectIds()
                UpdateProjectVisualStudioVersion(id, version)
            Next
            ' Versions are written per project to the database; the refresh then brings them into
            ' the Version column.
            RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One project file name a line.
    ''' </summary>
    Private Sub ExportProjectList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportProjectListToFileToolStripMenuItem.Click
        Try
            ' When _listName is Nothing, & gives just ".txt" as the suggested name.
            SaveFileDialog1.FileName = _listName & ".txt"
            If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim lines As New List(Of String)
            For Each item As ListViewItem In lvProjects.Items
                lines.Add(item.SubItems(chFullName.Index).Text)
            Next
            ' WriteAllLines replaces any existing file at the chosen path.
            IO.File.WriteAllLines(SaveFileDialog1.FileName, lines.ToArray)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ImportProjectList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportProjectListFromFileToolStripMenuItem.Click
        Try
            If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim fileNames As New List(Of String)
            For Each line As String In IO.File.ReadAllLines(OpenFileDialog1.FileName)
                ' Lines are trimmed, and blank or whitespace-only lines are skipped.
                If line.Trim <> "" Then fileNames.Add(line.Trim)
            Next
            ' The collected names go through AddProjects, just like names picked in a dialog.
            AddProjects(fileNames)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub DeleteThisProjectList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteThisProjectListToolStripMenuItem.Click
        Try
            ' Only Yes goes on. The quotes inside the message come from the doubled "" in the
            ' literal.
            If MsgBox("Delete the project group """ & _listName & """? Its projects stay in the database.", MsgBoxStyle.YesNo, "Delete Project Group") <> MsgBoxResult.Yes Then Exit Sub
            DeleteProjectGroup(_groupId)
            ' The window closes only after the delete returns. If DeleteProjectGroup throws, the
            ' window stays open.
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ConversionOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConversionOptionsToolStripMenuItem1.Click
        ' This handler has no Try, so an exception from ChangeConversionOptions is not passed to
        ' HandleException here.
        ChangeConversionOptions()
    End Sub

    Private Sub ProjectReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectsByProjectNameToolStripMenuItem.Click, ProjectsByProjectStatusToolStripMenuItem.Click, ProjectsByNumberOfPotentialProblemsToolStripMenuItem.Click, ProjectsBuNumberOfConversionNotesToolStripMenuItem.Click, mnuProjectsByCompilerErrors.Click
        Try
            ' The report starts as ByProjectName, and each If overrides it only when its own item
            ' was the sender.
            Dim reportType As ProjectReportType = ProjectReportType.ByProjectName
            If sender Is ProjectsByProjectStatusToolStripMenuItem Then reportType = ProjectReportType.ByProjectStatus
            If sender Is ProjectsByNumberOfPotentialProblemsToolStripMenuItem Then reportType = ProjectReportType.ByNbrProblems
            If sender Is ProjectsBuNumberOfConversionNotesToolStripMenuItem Then reportType = ProjectReportType.ByNbrNotes
            If sender Is mnuProjectsByCompilerErrors Then reportType = ProjectReportType.ByNbrErrors
            PrintProjectsInGroup(_groupId, reportType)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub NotesReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConversionNotesInListBySeverityToolStripMenuItem.Click, ConversionNotesInListByTypeToolStripMenuItem.Click, ConversionNotesInListByProjectToolStripMenuItem.Click
        Try
            ' The by-project notes item is covered by this default value.
            Dim reportType As GroupNotesReportType = GroupNotesReportType.ByProjectName
            If sender Is ConversionNotesInListBySeverityToolStripMenuItem Then reportType = GroupNotesReportType.BySeverity
            If sender Is ConversionNotesInListByTypeToolStripMenuItem Then reportType = GroupNotesReportType.ByType
            PrintGroupNotes(_groupId, reportType)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ErrorsReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CCompilerErrorsByProjectToolStripMenuItem.Click, CCompilerErrorsByErrorCodeToolStripMenuItem.Click
        Try
            ' Every sender other than the by-error-code item prints by project name.
            If sender Is CCompilerErrorsByErrorCodeToolStripMenuItem Then
                PrintGroupErrors(_groupId, GroupErrorsReportType.ByErrorCode)
            Else
                PrintGroupErrors(_groupId, GroupErrorsReportType.ByProjectName)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub AllIssuesReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAllIssuesByProject.Click, mnuAllIssuesBySeverity.Click
        Try
            ' Every sender other than the by-severity item prints by project name.
            If sender Is mnuAllIssuesBySeverity Then
                PrintGroupAllIssues(_groupId, GroupAllIssuesReportType.BySeverity)
            Else
                PrintGroupAllIssues(_groupId, GroupAllIssuesReportType.ByProjectName)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

#Region " Group Tools "

    Private Sub GroupStats_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupStats.Click
        Try
            ' Both properties are set before Show, so the statistics window has the group's id and
            ' name when it opens.
            Dim f As New frmProjectGroupStats
            f.ProjectGroupId = _groupId
            f.ProjectGroupDescription = _listName
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ConvertMultipleComputers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvertMultipleComputers.Click
        Try
            ' The group id and name go to the new window's constructor.
            Dim f As New frmConvertWithMultipleComputers(_groupId, _listName)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CompilerErrorCodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles compilerErrorCodesInListToolStripMenuItem.Click
        Try
            Dim f As New frmCompileErrorsForGroup(_groupId)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CompilerErrorTexts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles compilerErrorTextsInListToolStripMenuItem.Click
        Try
            Dim f As New frmCompilerErrorTextForGroup(_groupId)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub VBCompilerErrors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVBCompilerErrors.Click
        Try
            Dim f As New frmVBErrors(_groupId)
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CompileExecutables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles compileExecutablesToolStripMenuItem.Click
        ' This handler has no Try, so an exception from CompileExecutables is not passed to
        ' HandleException here.
        CompileExecutables()
    End Sub

    Private Sub CompileVBProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCompileVBProjects.Click
        Try
            Dim f As New frmCompileVB
            ' FileNames is keyed by full path and filled through the indexer, so a path listed
            ' twice keeps the version of its last item.
            f.FileNames = New Dictionary(Of String, VisualStudioVersionEnum)
            For Each item As ListViewItem In lvProjects.Items
                f.FileNames(item.SubItems(chFullName.Index).Text) = VisualStudioVersionFromString(item.SubItems(chVersion.Index).Text)
            Next
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the converted C# project of each project with the devenv of its version; the
    ''' outcome read from each project's results file shows in the C# Compile column.
    ''' </summary>
    Private Sub CompileCSharpProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCompileCSharpProjects.Click
        Try
            ' The processes are only built here; none is started in this method.
            Dim processes As New List(Of Process)
            For Each item As ListViewItem In lvProjects.Items
                Dim id As Integer = CInt(item.Tag)
                Dim devenv As String = VisualStudioPath(VisualStudioVersionFromString(item.SubItems(chVersion.Index).Text))
                ' A project is skipped when no devenv path exists for its version or when its
                ' converted C# project file does not exist.
                If devenv <> "" AndAlso IO.File.Exists(TargetProjectFileName(id)) Then
                    ' The arguments are built as "<project>" /build Debug /out "<results file>".
                    ' Quoting both paths keeps paths with spaces intact, so project 42 gets its
                    ' results file from CompilerResultsFileName(42).
                    processes.Add(New Process With {.StartInfo = New ProcessStartInfo(devenv, """" & TargetProjectFileName(id) & """ /build Debug /out """ & CompilerResultsFileName(id) & """")})
                End If
            Next
            ' No process means either no matching Visual Studio or no converted project file; both
            ' cases show this message.
            If processes.Count = 0 Then
                MsgBox("No converted C# project of this group can be compiled: its version of Visual Studio is not installed.", MsgBoxStyle.Information, "Compile C# Projects")
                Exit Sub
            End If
            Dim f As New frmCompileProjects
            f.ProcessList = processes
            ' ShowDialog is modal, so the results below are read only after the compile window has
            ' closed.
            f.ShowDialog(Me)
            ' CompilerResults is reached through the type name, and its keys are project ids
            ' matched back to list items.
            For Each id As Integer In frmCompileProjects.CompilerResults.Keys
                FindProjectItem(id).SubItems(chCSharpCompile.Index).Text = frmCompileProjects.CompilerResults(id).ToString
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub DetermineVbVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles determineVbVersionToolStripMenuItem.Click
        Try
            Dim f As New frmDetermineVBVersion
            For Each item As ListViewItem In lvProjects.Items
                f.ProjectGroupIds.Add(CInt(item.Tag))
                ' Projects are counted per version from the Version column. For example, three
                ' VS2008 items and two with text that does not parse give Old2008 = 3 and
                ' OldUndetermined = 2.
                Select Case VisualStudioVersionFromString(item.SubItems(chVersion.Index).Text)
                    Case VisualStudioVersionEnum.VS2003 : f.Old2003 += 1
                    Case VisualStudioVersionEnum.VS2005 : f.Old2005 += 1
                    Case VisualStudioVersionEnum.VS2008 : f.Old2008 += 1
                    Case VisualStudioVersionEnum.VS2010 : f.Old2010 += 1
                    Case VisualStudioVersionEnum.VS2012 : f.Old2012 += 1
                    Case VisualStudioVersionEnum.VS2013 : f.Old2013 += 1
                    Case Else : f.OldUndetermined += 1
                End Select
            Next
            f.ShowDialog(Me)
            ' The list is re-read only when the dialog reports that a scan was performed.
            If f.ScanPerformed Then RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ExtractIntoNewProjectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem.Click
        Try
            Dim f As New frmExtractIntoNewProjectGroup
            f.SourceProjectGroupName = _listName
            For Each item As ListViewItem In lvProjects.Items
                ' ProjectNames receives full project paths from the Full Name column, not display
                ' names.
                f.ProjectNames.Add(item.SubItems(chFullName.Index).Text)
            Next
            f.ShowDialog(Me)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub FindMissingProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindProjectPathsInListWhichDontExistToolStripMenuItem.Click
        Try
            Dim f As New frmFindMissingProjects
            f.ProjectGroupId = _groupId
            f.ShowDialog(Me)
            ' The list is re-read only when the dialog reports that projects were removed.
            If f.ProjectsRemoved Then RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub FindReplaceProjectPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles findReplaceInProjectPathToolStripMenuItem.Click
        Try
            Dim f As New frmFindReplaceProjectPath
            f.ShowDialog(Me)
            ' The list is re-read only when the dialog reports that changes were made.
            If f.Changes Then RefreshProjectList()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#End Region

End Class
