Option Strict On

Imports ActiproSoftware.SyntaxEditor

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every field here is declared WithEvents, so any Handles clause that names it is wired
    ''' through the field's property setter. Assigning a different control to the field detaches
    ''' those handlers from the old control and attaches them to the new one. Setting the field to
    ''' Nothing detaches them and leaves the control itself unaffected.
    ''' </summary>
    Friend WithEvents splcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splcMainTop As System.Windows.Forms.SplitContainer
    Friend WithEvents tvProjectFiles As System.Windows.Forms.TreeView
    Friend WithEvents tcBottom As System.Windows.Forms.TabControl
    Friend WithEvents tpVbFiles As System.Windows.Forms.TabPage
    Friend WithEvents tpProblems As System.Windows.Forms.TabPage
    Friend WithEvents pnlVbCSharpLabels As System.Windows.Forms.Panel
    Friend WithEvents lblCSharpCode As System.Windows.Forms.Label
    Friend WithEvents lblVbCode As System.Windows.Forms.Label
    Friend WithEvents tpNotes As System.Windows.Forms.TabPage
    Friend WithEvents tpErrors As System.Windows.Forms.TabPage
    Friend WithEvents splcCode As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The short type name SyntaxEditor resolves through the Imports of
    ''' ActiproSoftware.SyntaxEditor at the top of the file. The other editor fields use the same
    ''' short name, while the two language fields below spell out their Addons namespaces in full.
    ''' </summary>
    Friend WithEvents seVb As SyntaxEditor
    Friend WithEvents seCSharp As SyntaxEditor
    Friend WithEvents VbSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.VB.VBSyntaxLanguage
    Friend WithEvents CSharpSyntaxLanguage1 As ActiproSoftware.SyntaxEditor.Addons.CSharp.CSharpSyntaxLanguage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvFiles As ReportListView.ReportListView
    Friend WithEvents lvProblems As ReportListView.ReportListView
    Friend WithEvents lvErrors As ReportListView.ReportListView
    Friend WithEvents ilProjectTree As System.Windows.Forms.ImageList
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCodeLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVbOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVbOnBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCSharpCodeHorizontal As System.Windows.Forms.Label
    Friend WithEvents splcProblems As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The problems list declares a VB line column but no C# line column, unlike the notes and
    ''' errors lists further down, which declare both.
    ''' </summary>
    Friend WithEvents chProblemSeverity As System.Windows.Forms.ColumnHeader
    Friend WithEvents chProblemDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chProblemFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chProblemVbLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvNotes As ReportListView.ReportListView
    Friend WithEvents chNoteSeverity As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNoteDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNoteFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNoteVbLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNoteCsLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblProblemDescription As System.Windows.Forms.Label
    Friend WithEvents llProblemDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProblemHeader As System.Windows.Forms.Label
    Friend WithEvents splcNotes As System.Windows.Forms.SplitContainer
    Friend WithEvents lblNoteHeader As System.Windows.Forms.Label
    Friend WithEvents llNoteDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNoteDescription As System.Windows.Forms.Label
    Friend WithEvents chErrorCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorVbLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorCsLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents splcErrors As System.Windows.Forms.SplitContainer
    Friend WithEvents chErrorText As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCompilerErrorHeader As System.Windows.Forms.Label
    Friend WithEvents llCompilerErrorDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCompilerErrorDescription As System.Windows.Forms.Label
    Friend WithEvents seVbProblem As SyntaxEditor
    Friend WithEvents seCSharpNote As SyntaxEditor
    Friend WithEvents seVbNote As SyntaxEditor
    Friend WithEvents seCSharpError As SyntaxEditor
    Friend WithEvents lblVbCodeProblem As System.Windows.Forms.Label
    Friend WithEvents lblCSharpCodeNote As System.Windows.Forms.Label
    Friend WithEvents lblVbCodeNote As System.Windows.Forms.Label
    Friend WithEvents lblCSharpCodeError As System.Windows.Forms.Label
    Friend WithEvents lblVbCodeError As System.Windows.Forms.Label
    Friend WithEvents seVbError As SyntaxEditor
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown explicitly, so declaring this field alone attaches the menu to nothing. The same
    ''' holds for cmNotes and cmErrors.
    ''' </summary>
    Friend WithEvents cmProblems As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowProblemInCodePanesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProblemDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmNotes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNoteShowInCodePanes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNoteDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmErrors As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuErrorShowInCodePanes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuErrorDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents llErrorShowInCodePanes As System.Windows.Forms.LinkLabel
    Friend WithEvents llNoteShowInCodePanes As System.Windows.Forms.LinkLabel
    Friend WithEvents llProblemShowInCodePanes As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnCheckProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnConvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnOpenVBProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenCSharpProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The items of a ToolStripDropDownButton appear only in its DropDownItems collection, so the
    ''' layout choices shown from this button depend on which of the mnuVb items are placed there.
    ''' </summary>
    Friend WithEvents btnCodeLayout As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuVbBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVbLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeperatorRightCodeLayout As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNextIssue As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreviousIssue As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuVbTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVbRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecheckProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenVBProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenCSharpProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenVBProjectInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenCSharpProjectInNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWindowsExplorerOnProjectFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConversionOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVbOnLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVbOnRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VBNetOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVbOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCSharpOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IssuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviousIssue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNextIssue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilesInProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSepProblems As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProblemsBySeverity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProblemsByType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProblemsByFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSepNotes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNotesBySeverity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNotesByType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNotesByFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSepErrors As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCompilerErrorsByErrorCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompilerErrorsByFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblProblemTitle As System.Windows.Forms.Label
    Friend WithEvents lblConversionNoteTitle As System.Windows.Forms.Label
    Friend WithEvents lblCompilerErrorTitle As System.Windows.Forms.Label
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteProjectIdFromDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllLineFixesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugConversionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllIssuesBySeverityReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllIssuesByFileReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditNoteTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditProblemTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCompilerErrorTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompilerErrorFixesForThisLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProblemMarkWorked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProblemUnmarkWorked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNotesMarkWorked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNotesUnmarkWorked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuErrorsMarkWorked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuErrorsUnmarkWorked As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each language pane has its own ToolStrip with separate Save, Undo and Redo buttons. Changing
    ''' the buttons on one strip leaves the other strip's buttons untouched.
    ''' </summary>
    Friend WithEvents tsVB As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCS As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSaveCS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndoCS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRedoCS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowMultiLineLambdasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompileExecutablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVBCompilerErrors As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' ProjectId is a plain public field, not a property, so assigning it runs no code. Anything
    ''' the form has already derived from the old value is not refreshed by a later assignment.
    ''' </summary>
    Public ProjectId As Integer
    ''' <summary>
    ''' String fields without an initializer start as Nothing, and Integer fields start as 0. This
    ''' holds for the private fields here until some code assigns them.
    ''' </summary>
    Private _projectFilePath As String
    Private _projectPath As String
    Private _loadCount As Integer
    Private _sourceFolder As String
    ''' <summary>
    ''' This is the only String field here given an initializer. String methods can therefore be
    ''' called on it without a Nothing check, while the other String fields need one until they are
    ''' assigned.
    ''' </summary>
    Private _baseOutputPath As String = String.Empty
    Private _errorsFilter As String
    ''' <summary>
    ''' Undetermined whenever the caller omits the version argument.
    ''' </summary>
    Public Version As VisualStudioVersionEnum
    ''' <summary>
    ''' The field has the same name as its type. Inside this class, the unqualified name therefore
    ''' refers to the field. The constructor body does not assign it, so it stays Nothing until
    ''' outside code sets it.
    ''' </summary>
    Public frmMultipleProjects As frmMultipleProjects
    ''' <summary>
    ''' Files whenever the caller omits the initial view argument.
    ''' </summary>
    Public InitView As InitialView
    ''' <summary>
    ''' _currentFileName starts as Nothing and _currentFileId starts as 0. Code that reads them
    ''' before a file is chosen sees those defaults.
    ''' </summary>
    Private _currentFileName As String
    Private _currentFileId As Integer
    ''' <summary>
    ''' Field initializers run after the implicit base constructor call but before the constructor
    ''' body, so these collections and flag defaults already exist while InitializeComponent runs
    ''' and raises any early control events.
    ''' </summary>
    Private _fileStateCache As Dictionary(Of Integer, FileLineCrossReference) = New Dictionary(Of Integer, FileLineCrossReference)
    ''' <summary>
    ''' Editors are keyed by instance, and Control does not override Equals, so a replacement editor
    ''' control gets no entry from the old one.
    ''' </summary>
    Private _editorLines As Dictionary(Of SyntaxEditor, List(Of DocumentLine)) = New Dictionary(Of SyntaxEditor, List(Of DocumentLine))
    ''' <summary>
    ''' The explicit False matches the default for a Boolean. The initializer only makes the
    ''' starting value visible and changes no behaviour.
    ''' </summary>
    Private _conversionPending As Boolean = False
    Private _hasUnsavedChanges As Boolean = False
    ''' <summary>
    ''' Loading is public, so code outside the form can set or clear it at any time. It is not
    ''' limited to the form's own load steps.
    ''' </summary>
    Public Loading As Boolean = False
    ''' <summary>
    ''' The default String comparer is ordinal and case-sensitive, so two names that differ only in
    ''' letter case are separate keys.
    ''' </summary>
    Private _fileIndexes As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
    ''' <summary>
    ''' _isConverting has no initializer and _isConverting2 has an explicit False, but both start
    ''' False. The difference is only in how they are written.
    ''' </summary>
    Private _isConverting As Boolean
    Private _isConverting2 As Boolean = False
    Private _isRecheck As Boolean = False
    ''' <summary>
    ''' This flag starts True, unlike the other state flags here, which all start False (the
    ''' uninitialized Booleans default to False as well).
    ''' </summary>
    Private _isInitialized As Boolean = True
    ''' <summary>
    ''' _isClosing and _isFormReady both start False because they have no initializer. They stay
    ''' False until something in the class sets them.
    ''' </summary>
    Private _isClosing As Boolean
    Private _isFormReady As Boolean

    ''' <summary>
    ''' Default values of Optional parameters are compiled into each caller, so changing them here
    ''' does not affect callers in other assemblies until those are rebuilt.
    ''' </summary>
    Public Sub New(ByVal projectIdValue As Integer, Optional ByVal versionValue As VisualStudioVersionEnum = VisualStudioVersionEnum.Undetermined, Optional ByVal initViewValue As InitialView = InitialView.Files)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' These sizes are set after InitializeComponent, so they override whatever size the
        ' designer wrote. Set them before the form is shown, or the window appears at the designer
        ' size first.
        Me.Width = 970
        ' Each of the two assignments resizes the form separately. After the Width assignment,
        ' size-change and layout handlers can run once with the new width and the old height
        ' before this line applies the height.
        Me.Height = 760
        ' Public fields, so code outside the form can overwrite these after construction; only
        ' their starting values come from the arguments.
        Me.ProjectId = projectIdValue
        Me.Version = versionValue
        Me.InitView = initViewValue

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form disposal run even if disposing the component container
        ' throws.
        Try
            ' The container is touched only on an explicit Dispose. On the finalizer path
            ' (disposing False), the managed objects it holds may already have been finalized. It
            ' can also be Nothing when no designer component needed one.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it.
                ' Components kept only in fields and never added to the container are not reached
                ' by this call.
                _components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and disposes the controls the form
            ' contains. That covers the designer controls held in the fields above that are placed
            ' on the form.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
