''' <summary>
''' Read accessors of the designer's controls, under the names the form's code calls them by.
''' </summary>
Partial Public Class frmProjectConversionResults

    ''' <summary>
    ''' Each Friend accessor returns the designer field itself rather than a new object, so code
    ''' elsewhere in the assembly works on the live control and any change it makes shows on the
    ''' form; the result is whatever the field holds at the moment of the call.
    ''' </summary>
    Friend Function GetCSToolStrip() As System.Windows.Forms.ToolStrip
        Return CSToolStrip
    End Function

    Friend Function GetExportMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return ExportMenuItem
    End Function

    Friend Function GetHelpLinkLabel() As System.Windows.Forms.LinkLabel
        Return HelpLinkLabel
    End Function

    Friend Function GetHintLabel() As System.Windows.Forms.Label
        Return HintLabel
    End Function

    ''' <summary>
    ''' The info, results and warning lists are returned as ReportListView.ReportListView, so
    ''' callers get that type's members and not only those of a base list view.
    ''' </summary>
    Friend Function GetInfoListView() As ReportListView.ReportListView
        Return InfoListView
    End Function

    Friend Function GetLogSplit() As System.Windows.Forms.SplitContainer
        Return LogSplit
    End Function

    Friend Function GetLogTab() As System.Windows.Forms.TabPage
        Return LogTab
    End Function

    ''' <summary>
    ''' The slot accessors map one to one onto fields of the same name, so renaming one of these
    ''' fields means changing only its matching Return line.
    ''' </summary>
    Friend Function GetMenuItemSlot03() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot03
    End Function

    Friend Function GetMenuItemSlot07() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot07
    End Function

    Friend Function GetMenuItemSlot08() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot08
    End Function

    Friend Function GetMenuItemSlot17() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot17
    End Function

    Friend Function GetMenuItemSlot18() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot18
    End Function

    Friend Function GetMenuItemSlot21() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot21
    End Function

    Friend Function GetMenuItemSlot22() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot22
    End Function

    Friend Function GetMenuItemSlot24() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot24
    End Function

    Friend Function GetMenuItemSlot25() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot25
    End Function

    Friend Function GetMenuItemSlot28() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot28
    End Function

    Friend Function GetMenuItemSlot39() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemSlot39
    End Function

    Friend Function GetProjectColumn() As System.Windows.Forms.ColumnHeader
        Return ProjectColumn
    End Function

    Friend Function GetProjectTree() As System.Windows.Forms.TreeView
        Return ProjectTree
    End Function

    ''' <summary>
    ''' ReportEditor and SourceEditor are separate SyntaxEditor fields, so text or settings changed
    ''' through one accessor leave the other editor as it was.
    ''' </summary>
    Friend Function GetReportEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return ReportEditor
    End Function

    Friend Function GetResultsListView() As ReportListView.ReportListView
        Return ResultsListView
    End Function

    Friend Function GetResultsTabs() As System.Windows.Forms.TabControl
        Return ResultsTabs
    End Function

    Friend Function GetSaveCSButton() As System.Windows.Forms.ToolStripButton
        Return SaveCSButton
    End Function

    Friend Function GetSaveVBButton() As System.Windows.Forms.ToolStripButton
        Return SaveVBButton
    End Function

    Friend Function GetSeverityColumn() As System.Windows.Forms.ColumnHeader
        Return SeverityColumn
    End Function

    ''' <summary>
    ''' The image list is handed out by reference, so images added or removed through it reach every
    ''' control on the form that uses this list.
    ''' </summary>
    Friend Function GetSmallImageList() As System.Windows.Forms.ImageList
        Return SmallImageList
    End Function

    Friend Function GetSourceEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return SourceEditor
    End Function

    Friend Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Friend Function GetSummaryTab() As System.Windows.Forms.TabPage
        Return SummaryTab
    End Function

    Friend Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    Friend Function GetVBToolStrip() As System.Windows.Forms.ToolStrip
        Return VBToolStrip
    End Function

    Friend Function GetViewMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return ViewMenuItem
    End Function

    Friend Function GetWarningListView() As ReportListView.ReportListView
        Return WarningListView
    End Function

    ' The controls of the problem, note and compiler error panes, the tabs and the main tool strip,
    ' under the names the form's code uses for them (same place in the layout: title, message,
    ' caption and editor pairs, and the two links at the foot of each pane).

    Friend Function GetProblemSplit() As System.Windows.Forms.SplitContainer
        ' From here on the accessor names differ from the field names, so searching for a caller's
        ' name will not find the field; this line is where the problem pane's split is tied to
        ' DetailSplit.
        Return DetailSplit
    End Function

    Friend Function GetProblemMessageLabel() As System.Windows.Forms.Label
        Return FooterLabel
    End Function

    ''' <summary>
    ''' Despite the Check in its name, the return type is Label, so callers can use only Label
    ''' members on it; the same holds for each Check accessor below that returns Label.
    ''' </summary>
    Friend Function GetProblemCodeCheck() As System.Windows.Forms.Label
        Return Label17
    End Function

    Friend Function GetProblemCodeEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        ' seUserNote is also returned by the private txtCodeText property, so both names reach one
        ' editor and a change made through either shows through the other.
        Return seUserNote
    End Function

    Friend Function GetProblemOptionCheck() As System.Windows.Forms.LinkLabel
        Return LinkLabelViewErrorDetail
    End Function

    Friend Function GetNoteSplit() As System.Windows.Forms.SplitContainer
        Return sc4
    End Function

    ''' <summary>
    ''' The return type is Label even though the name ends in Link, so callers get no LinkClicked
    ''' event through this accessor.
    ''' </summary>
    Friend Function GetNoteTitleLink() As System.Windows.Forms.Label
        Return Label10
    End Function

    Friend Function GetNoteMessageLabel() As System.Windows.Forms.Label
        Return Label3
    End Function

    ''' <summary>
    ''' GetNoteConvertedCheck and GetNoteConvertedCaption both return Label2, so text or visibility
    ''' set through one is what the other reports; the two cannot show different states.
    ''' </summary>
    Friend Function GetNoteConvertedCheck() As System.Windows.Forms.Label
        Return Label2
    End Function

    Friend Function GetNoteConvertedCaption() As System.Windows.Forms.Label
        Return Label2
    End Function

    ''' <summary>
    ''' seVBUserNotes and seUserNotes differ from seUserNote above by only a letter or two, and each
    ''' accessor is tied to exactly one of them, so check the field name closely when changing one.
    ''' </summary>
    Friend Function GetNoteConvertedEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return seVBUserNotes
    End Function

    Friend Function GetNoteSourceCheck() As System.Windows.Forms.Label
        Return lblFilename
    End Function

    Friend Function GetNoteSourceEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return seUserNotes
    End Function

    ''' <summary>
    ''' The note pane's option check and help link are LinkLabel1 and LinkLabel2; the compiler error
    ''' pane below uses LinkLabel3 and LinkLabel4 in the same roles.
    ''' </summary>
    Friend Function GetNoteOptionCheck() As System.Windows.Forms.LinkLabel
        Return LinkLabel1
    End Function

    Friend Function GetNoteHelpLink() As System.Windows.Forms.LinkLabel
        Return LinkLabel2
    End Function

    Friend Function GetCompilerErrorSplit() As System.Windows.Forms.SplitContainer
        Return sc3
    End Function

    Friend Function GetCompilerErrorTitleLink() As System.Windows.Forms.Label
        Return Label12
    End Function

    Friend Function GetCompilerErrorMessageLabel() As System.Windows.Forms.Label
        Return Label4
    End Function

    ''' <summary>
    ''' As in the note pane, the converted check and caption are one control, Label6 here, so the
    ''' two accessors cannot be given separate text.
    ''' </summary>
    Friend Function GetCompilerErrorConvertedCheck() As System.Windows.Forms.Label
        Return Label6
    End Function

    Friend Function GetCompilerErrorConvertedCaption() As System.Windows.Forms.Label
        Return Label6
    End Function

    Friend Function GetCompilerErrorConvertedEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return seCustomRuleVBUserNotes
    End Function

    Friend Function GetCompilerErrorSourceCheck() As System.Windows.Forms.Label
        Return Label5
    End Function

    ''' <summary>
    ''' The compiler error pane's source and converted editors are two different fields,
    ''' seCustomRuleCSUserNotes and seCustomRuleVBUserNotes, so text set in one does not appear in
    ''' the other.
    ''' </summary>
    Friend Function GetCompilerErrorSourceEditor() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return seCustomRuleCSUserNotes
    End Function

    Friend Function GetCompilerErrorOptionCheck() As System.Windows.Forms.LinkLabel
        Return LinkLabel3
    End Function

    Friend Function GetCompilerErrorHelpLink() As System.Windows.Forms.LinkLabel
        Return LinkLabel4
    End Function

    Friend Function GetNotesTab() As System.Windows.Forms.TabPage
        Return DetailsTab
    End Function

    ''' <summary>
    ''' The options tab and list are the fields ProjectTab and ErrorListView; callers see only the
    ''' accessor names, so these fields can keep names that differ from them.
    ''' </summary>
    Friend Function GetOptionsTab() As System.Windows.Forms.TabPage
        Return ProjectTab
    End Function

    Friend Function GetOptionsListView() As ReportListView.ReportListView
        Return ErrorListView
    End Function

    ''' <summary>
    ''' The main tool strip is the field ToolStrip5, a different control from the CS and VB tool
    ''' strips returned earlier.
    ''' </summary>
    Friend Function GetMainToolStrip() As System.Windows.Forms.ToolStrip
        Return ToolStrip5
    End Function

    ''' <summary>
    ''' The navigation, icon and view accessors from here on map one to one onto fields of the same
    ''' name.
    ''' </summary>
    Friend Function GetPrevProblemButton() As System.Windows.Forms.ToolStripButton
        Return PrevProblemButton
    End Function

    Friend Function GetNextProblemButton() As System.Windows.Forms.ToolStripButton
        Return NextProblemButton
    End Function

    Friend Function GetNextFileButton() As System.Windows.Forms.ToolStripButton
        Return NextFileButton
    End Function

    Friend Function GetConvertIconButton() As System.Windows.Forms.ToolStripButton
        Return ConvertIconButton
    End Function

    Friend Function GetOutputIconButton() As System.Windows.Forms.ToolStripButton
        Return OutputIconButton
    End Function

    Friend Function GetOutputIconMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return OutputIconMenuItem
    End Function

    Friend Function GetVerticalLeftViewItem() As System.Windows.Forms.ToolStripMenuItem
        Return VerticalLeftViewItem
    End Function

    Friend Function GetHorizontalViewItem() As System.Windows.Forms.ToolStripMenuItem
        Return HorizontalViewItem
    End Function

    Friend Function GetProblemsViewItem() As System.Windows.Forms.ToolStripMenuItem
        Return ProblemsViewItem
    End Function

    Friend Function GetSecondTitleLabel() As System.Windows.Forms.Label
        Return SecondTitleLabel
    End Function

    Friend Function GetCSTitleLabel() As System.Windows.Forms.Label
        Return CSTitleLabel
    End Function

    ''' <summary>
    ''' The private properties below are read-only aliases visible only inside this class; with no
    ''' setter, none of them can be pointed at another control. VbCommentsTab gives the same
    ''' DetailsTab that GetNotesTab returns.
    ''' </summary>
    Private ReadOnly Property VbCommentsTab() As System.Windows.Forms.TabPage
        Get
            Return DetailsTab
        End Get
    End Property

    Private ReadOnly Property txtCodeText() As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Get
            Return seUserNote
        End Get
    End Property

    ''' <summary>
    ''' txtCodeStartingLine gives FooterLabel, the same label GetProblemMessageLabel returns, so
    ''' what one path writes the other reads.
    ''' </summary>
    Private ReadOnly Property txtCodeStartingLine() As System.Windows.Forms.Label
        Get
            Return FooterLabel
        End Get
    End Property

    ''' <summary>
    ''' lbl54 and GetProblemCodeCheck both resolve to Label17, and lbl40 below shares
    ''' LinkLabelViewErrorDetail with GetProblemOptionCheck.
    ''' </summary>
    Private ReadOnly Property lbl54() As System.Windows.Forms.Label
        Get
            Return Label17
        End Get
    End Property

    Private ReadOnly Property lbl40() As System.Windows.Forms.LinkLabel
        Get
            Return LinkLabelViewErrorDetail
        End Get
    End Property

    ''' <summary>
    ''' The five column header aliases map onto CodeColumn and ColumnHeader7, 8, 9 and 11; none of
    ''' these columns is returned by any Friend accessor in this file.
    ''' </summary>
    Private ReadOnly Property clhdrLine() As System.Windows.Forms.ColumnHeader
        Get
            Return CodeColumn
        End Get
    End Property

    Private ReadOnly Property clhdrType() As System.Windows.Forms.ColumnHeader
        Get
            Return ColumnHeader7
        End Get
    End Property

    Private ReadOnly Property clhdrFilename() As System.Windows.Forms.ColumnHeader
        Get
            Return ColumnHeader8
        End Get
    End Property

    Private ReadOnly Property clhdrNonconvertibleCode() As System.Windows.Forms.ColumnHeader
        Get
            Return ColumnHeader9
        End Get
    End Property

    ''' <summary>
    ''' clhdrLineNumber goes to ColumnHeader11 while clhdrLine goes to CodeColumn, so the two
    ''' similar names refer to different columns.
    ''' </summary>
    Private ReadOnly Property clhdrLineNumber() As System.Windows.Forms.ColumnHeader
        Get
            Return ColumnHeader11
        End Get
    End Property

End Class
