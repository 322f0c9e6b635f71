' Declares, for a Windows Forms form, the menu items, separators, list column, context menu and
' toolbar button that the form's event handlers work with. Every field is Friend and WithEvents,
' so any code in the same assembly can reach it. A method in the class that names one of these
' fields in a Handles clause is connected to it whenever the field is assigned, and disconnected
' from the old instance when the field is replaced. No field is given a value here, so each stays
' Nothing until other code in the class creates it, and using a member before then throws
' NullReferenceException.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Web
Imports ActiproSoftware.SyntaxEditor
Partial Public Class frmMultipleProjects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields moves every Handles-clause handler
    ''' from the old instance to the new one.
    ''' </summary>
    Friend WithEvents _addProjectsInSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators carry no command. Where they sit in a menu's item list sets how the surrounding
    ''' items are grouped.
    ''' </summary>
    Friend WithEvents _separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _convertAllProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _openConvertedCProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openOriginalVbNetProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _removeSelectedProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _convertSelectedProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findReplaceInProjectPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Being declared next to each other gives these items no order. Where each one appears depends
    ''' on the collection it is added to and its position there.
    ''' </summary>
    Friend WithEvents _projectsByStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByLinesOfCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByPotentialProblemCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByConversionNoteCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByConversionTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _potentialProblemsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _potentialProblemsBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _potentialProblemsByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _conversionNotesBySeverityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _conversionNotesByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _conversionNotesByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _compilerErrorsByProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _compilerErrorsByCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _projectsByCompilerErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ColumnHeader shows only after it is added to a ListView's Columns collection. Until then
    ''' this field is just a reference.
    ''' </summary>
    Friend WithEvents _versionColumn As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown in code. The items below are separate fields from the main-menu items with similar
    ''' names, so a handler for a main-menu item does not run for them unless its Handles clause
    ''' names them too.
    ''' </summary>
    Friend WithEvents _projectsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _contextProjectDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextOpenConvertedCProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextOpenOriginalVbNetProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextRemoveSelectedProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextConvertSelectedProjectsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openVbProjectFileInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openCSharpProjectFileInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _openVbProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openCSharpProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click just as the menu items do, so WithEvents lets it be handled
    ''' the same way.
    ''' </summary>
    Friend WithEvents _groupStatsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator16 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Being declared last does not decide where this item appears. That comes from the menu it is
    ''' added to.
    ''' </summary>
    Friend WithEvents _explorerHereMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
