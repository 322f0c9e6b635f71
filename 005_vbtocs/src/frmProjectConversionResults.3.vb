Partial Public Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Each field is declared WithEvents so that handlers elsewhere in the class can attach through
    ''' a Handles clause. Assigning a different control to a field detaches those handlers from the
    ''' old control and attaches them to the new one. Renaming a field breaks every Handles clause
    ''' that names it at compile time.
    ''' </summary>
    Friend WithEvents vbTopMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider between neighbouring items, so holding it in a
    ''' field lets code change its Visible property together with the items beside it.
    ''' </summary>
    Friend WithEvents separator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Where an item appears on screen depends on its position in its parent's Items or
    ''' DropDownItems collection, not on the order of these declarations, so reordering fields moves
    ''' nothing.
    ''' </summary>
    Friend WithEvents vbRightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents recheckProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents convertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents openVbProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openCSharpProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents openVbProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openCSharpProjectInNotepadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents windowsExplorerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents conversionOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each field holds Nothing until a control is assigned to it, and reading a property of one
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents vbOnLeftMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vbOnRightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents vbNetOnlyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cOnlyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents vbOnlyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cSharpOnlyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents issuesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents previousIssueMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nextIssueMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents filesInProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declared with Friend, so any code in the same assembly can reach these menu items and
    ''' labels, not only this form.
    ''' </summary>
    Friend WithEvents problemsSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripMenuItem can hold other items in its DropDownItems collection, so which item
    ''' opens under which comes from those collections and not from the field names.
    ''' </summary>
    Friend WithEvents problemsBySeverityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents problemsByTypeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents problemsByFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents notesBySeverityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesByTypeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notesByFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents errorsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents compilerErrorsByCodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents compilerErrorsByFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Labels are Controls rather than ToolStripItems, so they live in a container's Controls
    ''' collection and are laid out there, not inside any menu.
    ''' </summary>
    Friend WithEvents problemTitleLabel As System.Windows.Forms.Label
    Friend WithEvents conversionNoteTitleLabel As System.Windows.Forms.Label
    Friend WithEvents compilerErrorTitleLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Hiding or disabling a menu item that has drop-down items also leaves its children out of
    ''' reach, because they open only through it.
    ''' </summary>
    Friend WithEvents utilityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteProjectIdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents allLineFixesMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Setting one of these fields to Nothing detaches its Handles handlers without disposing the
    ''' control, so the control stays on screen but stops reaching those handlers.
    ''' </summary>
    Friend WithEvents debugConversionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents allIssuesBySeverityReportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents allIssuesByFileReportMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The number in a separator's name is only part of the identifier, and declaring separator3
    ''' and separator12 after the rest does not change where they sit in any menu.
    ''' </summary>
    Friend WithEvents separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator12 As System.Windows.Forms.ToolStripSeparator

#End Region

End Class
