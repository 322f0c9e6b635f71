Imports System.Drawing.Printing
Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, so any method in this partial class with a Handles clause naming this
    ''' field is attached to whatever dialog is assigned here, and detached from the old one on
    ''' reassignment.
    ''' </summary>
    Friend WithEvents projectsFolderDialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' StatusBarPanel belongs to the older StatusBar control, not StatusStrip; this panel shows
    ''' text only once added to a StatusBar's Panels collection.
    ''' </summary>
    Friend WithEvents projectCountPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pathNamePanel As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' A ColumnHeader takes effect only after being added to a ListView's Columns collection.
    ''' </summary>
    Friend WithEvents percentAccurateColumn As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Each menu item is Friend, so any code in the assembly can replace it, and its Handles wiring
    ''' follows the new instance.
    ''' </summary>
    Friend WithEvents addProjectToListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInFolderAndSubfoldersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addProjectsInASolutionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveProjectListAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents renameProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents importProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exportProjectListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addSingleProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addFolderProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
