' Declares the Windows Forms controls of a form about converting several projects: labels for line
' counts, error counts and accuracy, a list view of processes with its columns and context menu, a
' numeric up-down for parallel processes, link labels, and panels. Every field is Friend
' WithEvents, so code anywhere in the assembly can reach each control. A method declared with a
' Handles clause on one of these fields is attached to whatever object the field holds, and is
' moved automatically when the field is reassigned. Each field holds Nothing until code assigns
' it.
Partial Public Class frmConvertingMultipleProjects
    Inherits System.Windows.Forms.Form
#Region "UI"
    Friend WithEvents projectNoLabel As System.Windows.Forms.Label
    Friend WithEvents projectsWithProblemsLabel As System.Windows.Forms.Label
    Friend WithEvents pctAccurateLabel As System.Windows.Forms.Label
    Friend WithEvents pctAccuratePromptLabel As System.Windows.Forms.Label
    Friend WithEvents csLinesInErrorLabel As System.Windows.Forms.Label
    Friend WithEvents csLinesLabel As System.Windows.Forms.Label
    Friend WithEvents vbLinesLabel As System.Windows.Forms.Label
    Friend WithEvents totalVbLinesPromptLabel As System.Windows.Forms.Label
    Friend WithEvents linesOfCodePromptLabel As System.Windows.Forms.Label
    Friend WithEvents convertingStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents yourProjectsBeingConvertedLabel As System.Windows.Forms.Label
    Friend WithEvents totalCSharpLinesPromptLabel As System.Windows.Forms.Label
    Friend WithEvents csharpLinesInErrorPromptLabel As System.Windows.Forms.Label
    Friend WithEvents congratulationsLabel As System.Windows.Forms.Label
    Friend WithEvents congratulations2Label As System.Windows.Forms.Label
    Friend WithEvents manuallyFixCompilerErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents stopConvertingLink As System.Windows.Forms.LinkLabel
    Friend WithEvents stoppedPanel As System.Windows.Forms.Panel
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown keeps its Value as a Decimal clamped between its Minimum and Maximum, so
    ''' reading it as a count of processes needs a conversion to an integer type.
    ''' </summary>
    Friend WithEvents processesUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents parallelProcessesLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The four ColumnHeader fields that follow show as columns only once they are added to this
    ''' list view's Columns collection, and each row's subitems line up with those columns in that
    ''' order.
    ''' </summary>
    Friend WithEvents processesListView As System.Windows.Forms.ListView
    Friend WithEvents projectColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents pctDoneColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents killProcessesLink As System.Windows.Forms.LinkLabel
    Friend WithEvents versionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents processIdColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents killedPanel As System.Windows.Forms.Panel
    Friend WithEvents label38 As System.Windows.Forms.Label
    Friend WithEvents label39 As System.Windows.Forms.Label
    Friend WithEvents purchaseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents buyLink As System.Windows.Forms.LinkLabel
    Friend WithEvents locksLink As System.Windows.Forms.LinkLabel
    Friend WithEvents exceptionsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents processControlFlowPanel As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' This menu, which holds killProcessMenuItem, opens on right-click only over a control whose
    ''' ContextMenuStrip property refers to it.
    ''' </summary>
    Friend WithEvents processesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents killProcessMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TableLayoutPanel and FlowLayoutPanel position their child controls themselves, so hiding or
    ''' adding a child changes where the other children are placed.
    ''' </summary>
    Friend WithEvents rightTablePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents blankRowLabel As System.Windows.Forms.Label
    Friend WithEvents locksExceptionsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents closeButton As System.Windows.Forms.Button
    Friend WithEvents criticalProblemsPanel As System.Windows.Forms.Panel
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents reconvertProjectsWithErrorsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents reconvertVBProjectsWithErrorsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents convertingMultipleLabel As System.Windows.Forms.Label
#End Region
End Class
