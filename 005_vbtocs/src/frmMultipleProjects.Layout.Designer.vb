Partial Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuConvertAllInstantCSharp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenCSharpProjectInstantCSharp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _componentsContainer IsNot Nothing Then
                _componentsContainer.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._componentsContainer = New System.ComponentModel.Container()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportProjectListFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportProjectListToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisProjectListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddProjectsInFolderAndSubfolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddProjectsInASolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAllProjectsInDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddExistingProjectsContainingCompilerErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddCommentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSet2003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSet2005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSet2008 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSet2010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu2013 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsByProjectNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsByProjectStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsByNumberOfPotentialProblemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsBuNumberOfConversionNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjectsByCompilerErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConversionNotesInListBySeverityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionNotesInListByTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionNotesInListByProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CCompilerErrorsByProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CCompilerErrorsByErrorCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllIssuesByProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAllIssuesBySeverity = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionOptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.findReplaceInProjectPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.determineVbVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindProjectPathsInListWhichDontExistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompileVBProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompileCSharpProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.compileExecutablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.compilerErrorCodesInListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.compilerErrorTextsInListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVBCompilerErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGroupStats = New System.Windows.Forms.ToolStripButton()
        Me.btnConvertMultipleComputers = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddProjectToList = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnConvertAllProjects = New System.Windows.Forms.ToolStripButton()
        Me.btnConvertSelectedProjects = New System.Windows.Forms.ToolStripButton()
        Me.btnProjectDetails = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenCSharpProject = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenVBProject = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmLvProjects = New System.Windows.Forms.ContextMenuStrip(Me._componentsContainer)
        Me.ProjectDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenConvertedCProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenOriginalVBNetProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpenVBProjectFileInNotepad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenCSharpProjectFileInNotepad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExplorerHere = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExplorerHere1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertSelectedProjectsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSelectedProjectsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.chFileName = New System.Windows.Forms.ColumnHeader()
        Me.chLines = New System.Windows.Forms.ColumnHeader()
        Me.chCsLines = New System.Windows.Forms.ColumnHeader()
        Me.chCsLinesInError = New System.Windows.Forms.ColumnHeader()
        Me.chStatus = New System.Windows.Forms.ColumnHeader()
        Me.chProblems = New System.Windows.Forms.ColumnHeader()
        Me.chNotes = New System.Windows.Forms.ColumnHeader()
        Me.chPctAccurate = New System.Windows.Forms.ColumnHeader()
        Me.chFullName = New System.Windows.Forms.ColumnHeader()
        Me.chVersion = New System.Windows.Forms.ColumnHeader()
        Me.chVBCompile = New System.Windows.Forms.ColumnHeader()
        Me.chCSharpCompile = New System.Windows.Forms.ColumnHeader()
        Me.chConversionTime = New System.Windows.Forms.ColumnHeader()
        Me.chComments = New System.Windows.Forms.ColumnHeader()
        Me.lvProjects = New ReportListView.ReportListView()
        Me.sbMain = New System.Windows.Forms.StatusBar()
        Me.sbpNbrProjects = New System.Windows.Forms.StatusBarPanel()
        Me.sbpPathName = New System.Windows.Forms.StatusBarPanel()
        Me.ofdProject = New System.Windows.Forms.OpenFileDialog()
        Me.fbdProjects = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofdSolution = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuProjects.Name = "mnuProjects"
        Me.mnuProjects.Text = "&Projects"
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Text = "&Reports"
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        Me.ImportProjectListFromFileToolStripMenuItem.Name = "ImportProjectListFromFileToolStripMenuItem"
        Me.ImportProjectListFromFileToolStripMenuItem.Text = "Import Project List from File..."
        Me.ExportProjectListToFileToolStripMenuItem.Name = "ExportProjectListToFileToolStripMenuItem"
        Me.ExportProjectListToFileToolStripMenuItem.Text = "Export Project List to File..."
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.DeleteThisProjectListToolStripMenuItem.Name = "DeleteThisProjectListToolStripMenuItem"
        Me.DeleteThisProjectListToolStripMenuItem.Text = "Delete This Project Group"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportProjectListFromFileToolStripMenuItem, Me.ExportProjectListToFileToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteThisProjectListToolStripMenuItem})
        Me.mnuAddProjects.Name = "mnuAddProjects"
        Me.mnuAddProjects.Text = "Add Project(s)..."
        Me.mnuAddProjectsInFolderAndSubfolders.Name = "mnuAddProjectsInFolderAndSubfolders"
        Me.mnuAddProjectsInFolderAndSubfolders.Text = "Add Projects in a Folder and its Subfolders..."
        Me.mnuAddProjectsInASolution.Name = "mnuAddProjectsInASolution"
        Me.mnuAddProjectsInASolution.Text = "Add Projects in a Solution..."
        Me.mnuAddAllProjectsInDatabase.Name = "mnuAddAllProjectsInDatabase"
        Me.mnuAddAllProjectsInDatabase.Text = "Add All Projects in the Database"
        Me.mnuAddExistingProjectsContainingCompilerErrors.Name = "mnuAddExistingProjectsContainingCompilerErrors"
        Me.mnuAddExistingProjectsContainingCompilerErrors.Text = "Add Projects with Compiler Errors"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.AddCommentToolStripMenuItem1.Name = "AddCommentToolStripMenuItem1"
        Me.AddCommentToolStripMenuItem1.Text = "Add Comment to Selected Projects..."
        Me.mnuSetVersion.Name = "mnuSetVersion"
        Me.mnuSetVersion.Text = "Set Visual Studio Version of Selected Projects"
        Me.mnuSet2003.Name = "mnuSet2003"
        Me.mnuSet2003.Text = "2003"
        Me.mnuSet2005.Name = "mnuSet2005"
        Me.mnuSet2005.Text = "2005"
        Me.mnuSet2008.Name = "mnuSet2008"
        Me.mnuSet2008.Text = "2008"
        Me.mnuSet2010.Name = "mnuSet2010"
        Me.mnuSet2010.Text = "2010"
        Me.mnu2013.Name = "mnu2013"
        Me.mnu2013.Text = "2013"
        Me.mnuSetVersion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSet2003, Me.mnuSet2005, Me.mnuSet2008, Me.mnuSet2010, Me.mnu2013})
        Me.mnuProjects.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCommentToolStripMenuItem1, Me.mnuSetVersion})
        Me.ProjectsByProjectNameToolStripMenuItem.Name = "ProjectsByProjectNameToolStripMenuItem"
        Me.ProjectsByProjectNameToolStripMenuItem.Text = "Projects by Name"
        Me.ProjectsByProjectStatusToolStripMenuItem.Name = "ProjectsByProjectStatusToolStripMenuItem"
        Me.ProjectsByProjectStatusToolStripMenuItem.Text = "Projects by Status"
        Me.ProjectsByNumberOfPotentialProblemsToolStripMenuItem.Name = "ProjectsByNumberOfPotentialProblemsToolStripMenuItem"
        Me.ProjectsByNumberOfPotentialProblemsToolStripMenuItem.Text = "Projects by Number of Potential Problems"
        Me.ProjectsBuNumberOfConversionNotesToolStripMenuItem.Name = "ProjectsBuNumberOfConversionNotesToolStripMenuItem"
        Me.ProjectsBuNumberOfConversionNotesToolStripMenuItem.Text = "Projects by Number of Conversion Notes"
        Me.mnuProjectsByCompilerErrors.Name = "mnuProjectsByCompilerErrors"
        Me.mnuProjectsByCompilerErrors.Text = "Projects by Number of Compiler Errors"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ConversionNotesInListBySeverityToolStripMenuItem.Name = "ConversionNotesInListBySeverityToolStripMenuItem"
        Me.ConversionNotesInListBySeverityToolStripMenuItem.Text = "Conversion Notes by Severity"
        Me.ConversionNotesInListByTypeToolStripMenuItem.Name = "ConversionNotesInListByTypeToolStripMenuItem"
        Me.ConversionNotesInListByTypeToolStripMenuItem.Text = "Conversion Notes by Type"
        Me.ConversionNotesInListByProjectToolStripMenuItem.Name = "ConversionNotesInListByProjectToolStripMenuItem"
        Me.ConversionNotesInListByProjectToolStripMenuItem.Text = "Conversion Notes by Project"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.CCompilerErrorsByProjectToolStripMenuItem.Name = "CCompilerErrorsByProjectToolStripMenuItem"
        Me.CCompilerErrorsByProjectToolStripMenuItem.Text = "C# Compiler Errors by Project"
        Me.CCompilerErrorsByErrorCodeToolStripMenuItem.Name = "CCompilerErrorsByErrorCodeToolStripMenuItem"
        Me.CCompilerErrorsByErrorCodeToolStripMenuItem.Text = "C# Compiler Errors by Error Code"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.mnuAllIssuesByProject.Name = "mnuAllIssuesByProject"
        Me.mnuAllIssuesByProject.Text = "All Issues by Project"
        Me.mnuAllIssuesBySeverity.Name = "mnuAllIssuesBySeverity"
        Me.mnuAllIssuesBySeverity.Text = "All Issues by Severity"
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectsByProjectNameToolStripMenuItem, Me.ProjectsByProjectStatusToolStripMenuItem, Me.ProjectsByNumberOfPotentialProblemsToolStripMenuItem, Me.ProjectsBuNumberOfConversionNotesToolStripMenuItem, Me.mnuProjectsByCompilerErrors, Me.ToolStripSeparator3, Me.ConversionNotesInListBySeverityToolStripMenuItem, Me.ConversionNotesInListByTypeToolStripMenuItem, Me.ConversionNotesInListByProjectToolStripMenuItem, Me.ToolStripSeparator4, Me.CCompilerErrorsByProjectToolStripMenuItem, Me.CCompilerErrorsByErrorCodeToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuAllIssuesByProject, Me.mnuAllIssuesBySeverity, Me.ToolStripSeparator16, Me.compilerErrorCodesInListToolStripMenuItem, Me.compilerErrorTextsInListToolStripMenuItem, Me.mnuVBCompilerErrors})
        Me.ConversionOptionsToolStripMenuItem1.Name = "ConversionOptionsToolStripMenuItem1"
        Me.ConversionOptionsToolStripMenuItem1.Text = "Conversion Options..."
        Me.findReplaceInProjectPathToolStripMenuItem.Name = "findReplaceInProjectPathToolStripMenuItem"
        Me.findReplaceInProjectPathToolStripMenuItem.Text = "Find and Replace in Project Paths..."
        Me.determineVbVersionToolStripMenuItem.Name = "determineVbVersionToolStripMenuItem"
        Me.determineVbVersionToolStripMenuItem.Text = "Determine VB Version of the Projects..."
        Me.FindProjectPathsInListWhichDontExistToolStripMenuItem.Name = "FindProjectPathsInListWhichDontExistToolStripMenuItem"
        Me.FindProjectPathsInListWhichDontExistToolStripMenuItem.Text = "Find Projects Whose File Is Missing..."
        Me.ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem.Name = "ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem"
        Me.ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem.Text = "Extract into a New Project Group (Custom Criteria)..."
        Me.mnuCompileVBProjects.Name = "mnuCompileVBProjects"
        Me.mnuCompileVBProjects.Text = "Compile VB Projects..."
        Me.mnuCompileCSharpProjects.Name = "mnuCompileCSharpProjects"
        Me.mnuCompileCSharpProjects.Text = "Compile C# Projects..."
        Me.compileExecutablesToolStripMenuItem.Name = "compileExecutablesToolStripMenuItem"
        Me.compileExecutablesToolStripMenuItem.Text = "Compile Executables..."
        Me.compilerErrorCodesInListToolStripMenuItem.Name = "compilerErrorCodesInListToolStripMenuItem"
        Me.compilerErrorCodesInListToolStripMenuItem.Text = "Compiler Error Codes in List"
        Me.compilerErrorTextsInListToolStripMenuItem.Name = "compilerErrorTextsInListToolStripMenuItem"
        Me.compilerErrorTextsInListToolStripMenuItem.Text = "Compiler Error Texts in List"
        Me.mnuVBCompilerErrors.Name = "mnuVBCompilerErrors"
        Me.mnuVBCompilerErrors.Text = "VB Compiler Errors"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.findReplaceInProjectPathToolStripMenuItem, Me.determineVbVersionToolStripMenuItem, Me.FindProjectPathsInListWhichDontExistToolStripMenuItem, Me.ToolStripSeparator7, Me.ExtractIntoNewProjectGroupcustomCriteriaToolStripMenuItem, Me.ToolStripSeparator15, Me.mnuCompileVBProjects, Me.mnuCompileCSharpProjects, Me.compileExecutablesToolStripMenuItem, Me.ToolStripSeparator18, Me.ConversionOptionsToolStripMenuItem1})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuProjects, Me.mnuReports, Me.mnuTools})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.btnAddProjectToList.Name = "btnAddProjectToList"
        Me.btnAddProjectToList.Text = "Add Projects"
        Me.btnAddProjectToList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddProjects, Me.mnuAddProjectsInFolderAndSubfolders, Me.mnuAddProjectsInASolution, Me.mnuAddAllProjectsInDatabase, Me.mnuAddExistingProjectsContainingCompilerErrors})
        Me.btnConvertAllProjects.Name = "btnConvertAllProjects"
        Me.btnConvertAllProjects.Text = "Convert All"
        Me.btnConvertSelectedProjects.Name = "btnConvertSelectedProjects"
        Me.btnConvertSelectedProjects.Text = "Convert Selected"
        Me.btnProjectDetails.Name = "btnProjectDetails"
        Me.btnProjectDetails.Text = "Details"
        Me.btnOpenCSharpProject.Name = "btnOpenCSharpProject"
        Me.btnOpenCSharpProject.Text = "Open C# Project"
        Me.btnOpenVBProject.Name = "btnOpenVBProject"
        Me.btnOpenVBProject.Text = "Open VB Project"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.btnGroupStats.Name = "btnGroupStats"
        Me.btnGroupStats.Text = "Group Statistics"
        Me.btnConvertMultipleComputers.Name = "btnConvertMultipleComputers"
        Me.btnConvertMultipleComputers.Text = "Convert with Several Computers"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddProjectToList, Me.ToolStripSeparator6, Me.btnConvertAllProjects, Me.btnConvertSelectedProjects, Me.btnProjectDetails, Me.btnOpenCSharpProject, Me.btnOpenVBProject, Me.btnGroupStats, Me.btnConvertMultipleComputers})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ProjectDetailsToolStripMenuItem1.Name = "ProjectDetailsToolStripMenuItem1"
        Me.ProjectDetailsToolStripMenuItem1.Text = "Project Details"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.OpenConvertedCProjectToolStripMenuItem1.Name = "OpenConvertedCProjectToolStripMenuItem1"
        Me.OpenConvertedCProjectToolStripMenuItem1.Text = "Open Converted C# Project"
        Me.OpenOriginalVBNetProjectToolStripMenuItem1.Name = "OpenOriginalVBNetProjectToolStripMenuItem1"
        Me.OpenOriginalVBNetProjectToolStripMenuItem1.Text = "Open Original VB.NET Project"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.mnuOpenVBProjectFileInNotepad.Name = "mnuOpenVBProjectFileInNotepad"
        Me.mnuOpenVBProjectFileInNotepad.Text = "Open VB Project File in Notepad"
        Me.mnuOpenCSharpProjectFileInNotepad.Name = "mnuOpenCSharpProjectFileInNotepad"
        Me.mnuOpenCSharpProjectFileInNotepad.Text = "Open C# Project File in Notepad"
        Me.mnuExplorerHere.Name = "mnuExplorerHere"
        Me.mnuExplorerHere.Text = "Open VB Project Folder"
        Me.mnuExplorerHere1.Name = "mnuExplorerHere1"
        Me.mnuExplorerHere1.Text = "Open C# Project Folder"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ConvertSelectedProjectsToolStripMenuItem1.Name = "ConvertSelectedProjectsToolStripMenuItem1"
        Me.ConvertSelectedProjectsToolStripMenuItem1.Text = "Convert Selected Projects"
        Me.RemoveSelectedProjectsToolStripMenuItem1.Name = "RemoveSelectedProjectsToolStripMenuItem1"
        Me.RemoveSelectedProjectsToolStripMenuItem1.Text = "Remove Selected Projects from the Group"
        Me.cmLvProjects.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectDetailsToolStripMenuItem1, Me.ToolStripSeparator11, Me.OpenConvertedCProjectToolStripMenuItem1, Me.OpenOriginalVBNetProjectToolStripMenuItem1, Me.ToolStripSeparator12, Me.mnuOpenVBProjectFileInNotepad, Me.mnuOpenCSharpProjectFileInNotepad, Me.mnuExplorerHere, Me.mnuExplorerHere1, Me.ToolStripSeparator13, Me.ConvertSelectedProjectsToolStripMenuItem1, Me.RemoveSelectedProjectsToolStripMenuItem1})
        Me.cmLvProjects.Name = "cmLvProjects"
        Me.chFileName.Text = "Project"
        Me.chFileName.Width = 160
        Me.chLines.Text = "VB Lines"
        Me.chLines.Width = 60
        Me.chCsLines.Text = "C# Lines"
        Me.chCsLines.Width = 60
        Me.chCsLinesInError.Text = "C# Lines in Error"
        Me.chCsLinesInError.Width = 60
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 110
        Me.chProblems.Text = "Problems"
        Me.chProblems.Width = 60
        Me.chNotes.Text = "Notes"
        Me.chNotes.Width = 60
        Me.chPctAccurate.Text = "% Accurate"
        Me.chPctAccurate.Width = 70
        Me.chFullName.Text = "Full Name"
        Me.chFullName.Width = 240
        Me.chVersion.Text = "Version"
        Me.chVersion.Width = 50
        Me.chVBCompile.Text = "VB Compile"
        Me.chVBCompile.Width = 70
        Me.chCSharpCompile.Text = "C# Compile"
        Me.chCSharpCompile.Width = 70
        Me.chConversionTime.Text = "Conversion Time"
        Me.chConversionTime.Width = 80
        Me.chComments.Text = "Comments"
        Me.chComments.Width = 150
        Me.lvProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFileName, Me.chLines, Me.chCsLines, Me.chCsLinesInError, Me.chStatus, Me.chProblems, Me.chNotes, Me.chPctAccurate, Me.chFullName, Me.chVersion, Me.chVBCompile, Me.chCSharpCompile, Me.chConversionTime, Me.chComments})
        Me.lvProjects.ContextMenuStrip = Me.cmLvProjects
        Me.lvProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProjects.FullRowSelect = True
        Me.lvProjects.HideSelection = False
        Me.lvProjects.Name = "lvProjects"
        Me.lvProjects.UseCompatibleStateImageBehavior = False
        Me.lvProjects.View = System.Windows.Forms.View.Details
        Me.sbpNbrProjects.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpNbrProjects.Name = "sbpNbrProjects"
        Me.sbpPathName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpPathName.Name = "sbpPathName"
        Me.sbMain.Name = "sbMain"
        Me.sbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpNbrProjects, Me.sbpPathName})
        Me.sbMain.ShowPanels = True
        Me.ofdProject.Filter = "VB.NET Project Files|*.vbproj"
        Me.ofdProject.Multiselect = True
        Me.ofdProject.Title = "Add VB.NET Projects"
        Me.fbdProjects.Description = "Add the VB.NET projects in this folder and its subfolders"
        Me.ofdSolution.Filter = "Solution Files|*.sln"
        Me.ofdSolution.Title = "Add the VB.NET Projects of a Solution"
        Me.SaveFileDialog1.Filter = "Project Lists|*.txt|All Files|*.*"
        Me.SaveFileDialog1.Title = "Export Project List"
        Me.OpenFileDialog1.Filter = "Project Lists|*.txt|All Files|*.*"
        Me.OpenFileDialog1.Title = "Import Project List"
        '
        'frmMultipleProjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.lvProjects)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sbMain)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMultipleProjects"
        Me.Text = "Project Group"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents findReplaceInProjectPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents determineVbVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compileExecutablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorCodesInListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorTextsInListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
