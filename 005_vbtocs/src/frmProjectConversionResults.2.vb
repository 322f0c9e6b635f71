' Partial form class that declares the controls of a conversion-results window: three issue kinds
' (problems, notes, compiler errors), side-by-side VB and C# code editors, per-issue context menus
' and link labels, a toolbar and a status strip. Each field is declared WithEvents, so handler
' methods elsewhere in the class can attach through Handles clauses. Assigning a new instance to
' any of these fields moves those handlers to the new object. Objects are created and placed
' outside these declarations.
Partial Public Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

    Friend WithEvents _problemDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _notesSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents _noteHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _noteDetailsLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _noteDescriptionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The compiler-error columns are an error code, the file name, the VB and C# line numbers, and
    ''' a description. Their order here need not match their display order.
    ''' </summary>
    Friend WithEvents _errorCodeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents _errorFileNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents _errorVbLineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents _errorCsLineColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents _errorsSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents _errorDescriptionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents _compilerErrorHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _compilerErrorDetailsLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _compilerErrorDescriptionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' VB and C# SyntaxEditor panes come in pairs for notes and compiler errors, each pair with
    ''' matching caption labels. Problems have only a VB editor and a VB caption label.
    ''' </summary>
    Friend WithEvents _vbProblemEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _cSharpNoteEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _vbNoteEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _cSharpErrorEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents _vbCodeProblemLabel As System.Windows.Forms.Label
    Friend WithEvents _cSharpCodeNoteLabel As System.Windows.Forms.Label
    Friend WithEvents _vbCodeNoteLabel As System.Windows.Forms.Label
    Friend WithEvents _cSharpCodeErrorLabel As System.Windows.Forms.Label
    Friend WithEvents _vbCodeErrorLabel As System.Windows.Forms.Label
    Friend WithEvents _vbErrorEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    ''' <summary>
    ''' Each of the three issue lists has its own context menu holding a show-in-code-panes item and
    ''' a details item.
    ''' </summary>
    Friend WithEvents _problemsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _showProblemInCodePanesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _problemDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _notesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _noteShowInCodePanesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _noteDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _errorsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _errorShowInCodePanesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _errorDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These link labels offer show-in-code-panes for errors, notes and problems, next to the
    ''' details link labels declared above for notes and compiler errors.
    ''' </summary>
    Friend WithEvents _errorShowInCodePanesLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _noteShowInCodePanesLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _problemShowInCodePanesLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _checkProjectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents _statusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _convertButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _openVbProjectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _openCSharpProjectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The code-layout drop-down holds the VB top, bottom and left items, with a separator among
    ''' them.
    ''' </summary>
    Friend WithEvents _codeLayoutDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _vbBottomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _vbLeftMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rightCodeLayoutSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The next-issue and previous-issue buttons sit on the main toolbar along with the check,
    ''' convert and open-project buttons.
    ''' </summary>
    Friend WithEvents _nextIssueButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _previousIssueButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _vbTopMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
