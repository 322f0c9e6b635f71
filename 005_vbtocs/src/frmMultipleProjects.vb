' Declares the controls of a Windows Forms window and the fields that hold its state, and supplies
' its two constructors. The window has a report-style project list with column headers, both older
' MenuItem menus and MenuStrip/ToolStrip menus, a context menu, open, save and folder dialogs, and
' a StatusBar with panels. The parameterless constructor only runs InitializeComponent. The
' constructor that takes a project group id first chains to it and then passes the id to
' LoadProjectGroup, so that call always happens after the form's initialization.
Imports VbPowerPack
Imports ActiproSoftware.SyntaxEditor
Imports ActiproSoftware.SyntaxEditor.Addons.DotNet
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Web

Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

#Region "NEEDED FOR FORMS DESIGNER"

    ''' <summary>
    ''' Typed as the IContainer interface, so any component container can be stored here; it stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so methods can bind to their events through
    ''' Handles clauses. Assigning a new object to such a field moves those bindings to the new
    ''' object. Friend makes the fields visible across the whole assembly but not outside it.
    ''' </summary>
    Friend WithEvents linksImageList As System.Windows.Forms.ImageList
    Friend WithEvents mainImageList As System.Windows.Forms.ImageList
    Friend WithEvents taskFrame3 As VbPowerPack.TaskFrame
    Friend WithEvents taskFrame4 As VbPowerPack.TaskFrame
    ''' <summary>
    ''' The project list uses the ReportListView type rather than the standard ListView. The
    ''' ColumnHeader fields in this region are plain WinForms headers declared next to it.
    ''' </summary>
    Friend WithEvents projectsListView As ReportListView.ReportListView
    Friend WithEvents fileNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents linesColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents csLinesColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents csLinesInErrorColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents mainStatusBar As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Each dialog is its own field instance, so settings such as filter, title or starting folder
    ''' can persist between openings without affecting the others.
    ''' </summary>
    Friend WithEvents projectsFolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents solutionOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents projectOpenDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' These fields use the older System.Windows.Forms.MenuItem API, while the ToolStripMenuItem
    ''' fields further down belong to the MenuStrip, ToolStrip and ContextMenuStrip API. Both kinds
    ''' are declared side by side and must be wired separately.
    ''' </summary>
    Friend WithEvents addProjectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents addProjectsInFolderMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents addProjectsInSolutionMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents removeSelectedProjectsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents clearListMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents separator3MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents separator4MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents statusColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents checkSelectedProjectsMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' StatusBarPanel objects belong to the older StatusBar control rather than to a StatusStrip,
    ''' so text is set on the panel objects themselves.
    ''' </summary>
    Friend WithEvents projectCountStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pathNameStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents problemsColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents notesColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents pctAccurateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents fullNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents saveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The ToolStrip buttons here are separate objects from the MenuStrip items below. Enabling or
    ''' disabling one does not change a similarly named menu item.
    ''' </summary>
    Friend WithEvents toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents addProjectToListButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents addProjectToListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInFolderAndSubfoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInASolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertAllProjectsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents convertSelectedProjectsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents projectDetailsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents openCSharpProjectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents openVbProjectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveProjectListAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents renameProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents importProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exportProjectListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents addProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInFolderAndItsSubfoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents convertAllProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents openConvertedCProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openOriginalVbNetProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents removeSelectedProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertSelectedProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents findReplaceInProjectPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByLinesOfCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByPotentialProblemCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByConversionNoteCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByConversionTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents potentialProblemsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents potentialProblemsBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents potentialProblemsByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents conversionNotesBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conversionNotesByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conversionNotesByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents compilerErrorsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorsByCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectsByCompilerErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents versionColumn As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A ContextMenuStrip holds its own item objects, so the context entries declared after it are
    ''' distinct instances from the main-menu entries, even where their names match.
    ''' </summary>
    Friend WithEvents projectsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contextProjectDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contextOpenConvertedCProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextOpenOriginalVbNetProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contextSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contextRemoveSelectedProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextConvertSelectedProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openVbProjectFileInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openCSharpProjectFileInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents openVbProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openCSharpProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents groupStatsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents explorerHereMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2012 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openCSharpProjectInstantCSharpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
#End Region

#Region "CLASS LEVEL VARIABLES"

    ''' <summary>
    ''' VB zero-initializes fields, so the Integer fields start at 0 and the String field starts at
    ''' Nothing. Neither constructor here assigns them.
    ''' </summary>
    Dim _pendingIndex As Integer
    Dim _statusText As String
    ''' <summary>
    ''' Created by a field initializer, which VB runs in the constructor that does not chain with
    ''' Me.New, so the dictionary exists before InitializeComponent runs and is not Nothing once the
    ''' object is built. The default String comparer is ordinal and case-sensitive, so keys "Path"
    ''' and "path" are distinct.
    ''' </summary>
    Dim _textByKey As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Keyed by Integer. Calling Add with a key that is already present throws ArgumentException,
    ''' while assigning through the indexer replaces the stored ListViewItem without error.
    ''' </summary>
    Dim _itemsById As New Dictionary(Of Integer, ListViewItem)
    Dim _selectedIndex As Integer
    Dim _loadCount As Integer
#End Region

#Region "CONSTRUCTORS"

    ''' <summary>
    ''' Calls only InitializeComponent and loads no project group, so a form built through this
    ''' overload starts without any group loaded by the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The id is forwarded unchanged, with no range or existence check in this constructor, so a
    ''' value such as 0 or -1 reaches LoadProjectGroup as given.
    ''' </summary>
    Public Sub New(ByVal projectGroupId As Integer)

        ' Me.New has to be the first statement of the constructor. Here it runs the field
        ' initializers and InitializeComponent, so the dictionaries and control fields are set up
        ' before LoadProjectGroup is called.
        Me.New()
        ' This call runs inside the constructor, so any exception it raises leaves New. The
        ' caller's New expression then fails and no form reference is returned.
        LoadProjectGroup(projectGroupId)

    End Sub
#End Region

End Class
