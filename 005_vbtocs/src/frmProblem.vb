''' <summary>
''' Shows one stored problem in a dialog. The constructor keeps the project and problem ids and
''' reads the project's folder. On load, GetDetails runs a joined query to fill the labels and code
''' editor, then sizes the layout to the content. The print and report handlers pass those stored
''' values to ModPrintReports. The edit link reuses the problem type id captured during loading.
''' </summary>
Public Class frmProblem

    Private fProblemId As Integer
    Private fProjectId As Integer
    Private fProjectFolder As String
    ''' <summary>
    ''' Filled from column 7 in GetDetails, so it keeps its default until the form has loaded.
    ''' </summary>
    Private fProblemTypeId As Integer


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByVal projectId As Integer, ByVal problemId As Integer)
        Me.New()

        Me.fProjectId = projectId
        Me.fProblemId = problemId

        ' The folder is read once here and later passed to each project-wide report handler.
        Dim dict As Hashtable = ModOleDb.GetRow("Select ProjectFolder From tblProject Where ProjectId = {0}", projectId)
        Me.fProjectFolder = CStr(dict.Item("ProjectFolder"))
    End Sub

    Private Sub GetDetails()
        Me.EditProblemTypeLink.Visible = False

        ' X picks the problem joined to its file, and Y brings back that file's name and text. The
        ' fields are read below by position 0 to 7, so reordering the select list breaks those
        ' indexes.
        Dim sExec As String = String.Format("Select Severity, ProblemType, FileName, Description, Line_num, Offending_line, Y.FileText, ProblemTypeId " & _
            "from " & _
            "( " & _
            "  Select Severity, ProblemType, Description, Line_num, Offending_line, AutoIncrementOne, ProblemTypeId " & _
            "  From tblProblem Inner Join " & _
            "   tblFile On tblFile.AutoIncrementOne = tblProblem.F_AutoIncrementOne " & _
            "  Where ProblemId = {0} " & _
            ") X " & _
            "Inner Join " & _
            "( " & _
            "  Select FileText, FileName, AutoIncrementOne From tblFile " & _
            ") Y On Y.AutoIncrementOne = X.AutoIncrementOne", CStr(Me.fProblemId))

        Dim dt As DataRow = ModDatabaseCommon.ExecSqlReturnFirstRow(sExec)
        Me.DescriptionLabel.Text = modVbtocs.GetString(dt, 3)
        Me.FileLabel.Text = modVbtocs.GetString(dt, 2)
        Me.VbEditor.Text = modVbtocs.GetString(dt, 5)
        If modVbtocs.GetString(dt, 4) <> "0" Then
            Me.VbEditor.Document.Lines(0).CustomLineNumber = modVbtocs.GetString(dt, 4)
            Me.VbEditor.LineNumberMarginVisible = True
        Else
            Me.VbEditor.LineNumberMarginVisible = False
        End If
        Me.ProblemLabel.Text = modVbtocs.GetString(dt, 1)
        Me.lblSeverity.Text = modVbtocs.GetString(dt, 0)

        Me.fProblemTypeId = ModDatabaseCommon.GetInteger(dt, 7)

        ' The description grows to fit its text plus 10 pixels, and empty code collapses the code
        ' panel. The form height then stacks the panels: with description top 20 and height 50,
        ' the code panel starts at 80.
        Me.DescriptionLabel.Height = modVbtocs.FindLabelHeight(Me.DescriptionLabel) + 10
        If Me.VbEditor.Text.Trim.Length = 0 Then
            Me.CodePanel.Height = 0
        End If
        Me.CodePanel.Top = Me.DescriptionLabel.Top + Me.DescriptionLabel.Height + 10
        Me.Height = Me.CodePanel.Top + Me.CodePanel.Height + Me.ButtonPanel.Height + 60

    End Sub

    Private Sub frmProblem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetDetails()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ExecPrint()
        ModPrintReports.PrintProblem(Me.fProblemId)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ExecPrint()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        ExecPrint()
    End Sub

    Private Sub btnBeforeCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintProblemsBySeverity(Me.fProjectId, Me.fProjectFolder, 0)
    End Sub

    Private Sub btnAfterCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintProblemsByFile(Me.fProjectId, Me.fProjectFolder)
    End Sub

    Private Sub btnEitherCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintProblemsByType(Me.fProjectId, Me.fProjectFolder, 0)
    End Sub

    ''' <summary>
    ''' Opens modally, so the form waits until the edit dialog closes.
    ''' </summary>
    Private Sub llEditProblemType_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EditProblemTypeLink.LinkClicked
        Dim o As New frmEditProblemType
        o.ProblemTypeId = Me.fProblemTypeId
        o.ShowDialog()

    End Sub
End Class
