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
    Friend WithEvents chFullName As System.Windows.Forms.ColumnHeader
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
    Friend WithEvents ProjectsByProjectNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsByNumberOfPotentialProblemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsBuNumberOfConversionNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConversionNotesInListBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionNotesInListByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionNotesInListByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CCompilerErrorsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CCompilerErrorsByErrorCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjectsByCompilerErrors As System.Windows.Forms.ToolStripMenuItem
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

End Class
