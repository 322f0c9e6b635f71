''' <summary>
''' Displays one stored problem of a project (severity, statement, code text, file, description,
''' line number and problem type) and sizes itself to fit. The two-id constructor keeps both ids and
''' looks up the project's name for the project report methods; the parameterless one only builds
''' the controls. On Load, ShowProblem reads the problem row, fills the labels and code editor, then
''' lays out the panels. Buttons print a short record detail or close the form, and a link opens a
''' dialog for the problem type read by ShowProblem.
''' </summary>
Public Class frmProblem
    Private problemId As Integer
    Private projectId As Integer
    Private projectName As String
    Private problemTypeId As Integer
    Public Sub New()
        Me.InitializeComponent()
    End Sub
    Public Sub New(ByVal projectId As Integer, ByVal problemId As Integer)
        Me.New()
        Me.projectId = projectId
        Me.problemId = problemId
        Dim project As Hashtable
        ' The project id is bound to the query's placeholder, and the returned row's "name" column
        ' becomes projectName.
        project = DataAccess.RunQueryToHashtable("SELECT * FROM project WHERE projectId = ?", projectId)
        projectName = project.Item("name")
    End Sub

    Private Sub ShowProblem()
        EditProblemTypeLink.Visible = False
        Dim rowProblem As DataRow
        Dim strSql As String
        ' ifnull turns NULL columns into fixed fallbacks, and the column order sets the indexes
        ' read below: 0 severity, 2 statement, 3 text, 4 fileName, 5 description, 6 lineNumber, 7
        ' problemTypeId.
        strSql = "SELECT " & _
               "ifnull(severity, 'missing severity') as severity " & _
               ",ifnull(remarks, ' ') as remarks" & _
                ",ifnull(statement, '') as statement" & _
                ",ifnull(text, '') as text" & _
                ",ifnull(fileName, ' ') as fileName" & _
                ",ifnull(description, ' ') as description" & _
                ",ifnull(lineNumber, ' ') as lineNumber" & _
                ",ifnull(problemTypeId, 0) as problemTypeId" & _
               " FROM problem" & _
               " WHERE problemId = " & Me.problemId
        rowProblem = ModDatabaseCommon.ExecSqlReturnFirstRow(strSql)
        Me.DescriptionLabel.Text = ErrorLogger.NvlString(rowProblem, 5)
        Me.FileLabel.Text = ErrorLogger.NvlString(rowProblem, 4)
        Me.VbEditor.Text = ErrorLogger.NvlString(rowProblem, 3)
        ' A NULL statement comes back as '', which VB treats as equal to vbNullString, so the
        ' margin is hidden; otherwise the editor's first line is numbered with the stored
        ' lineNumber.
        If Not ErrorLogger.NvlString(rowProblem, 2) = vbNullString Then
            Me.VbEditor.Document.Lines(0).CustomLineNumber = ErrorLogger.NvlString(rowProblem, 6)
            Me.VbEditor.LineNumberMarginVisible = True
        Else
            Me.VbEditor.LineNumberMarginVisible = False
        End If
        Me.ProblemLabel.Text = ErrorLogger.NvlString(rowProblem, 2)
        Me.SeverityLabel.Text = ErrorLogger.NvlString(rowProblem, 0)
        ' A NULL problemTypeId arrives as 0 and is later handed to the edit dialog.
        Me.problemTypeId = ModDatabaseCommon.GetInteger(rowProblem, 7)
        'resize description label height
        Me.DescriptionLabel.Height = System.Windows.Forms.TextRenderer.MeasureText(Me.DescriptionLabel.Text, Me.DescriptionLabel.Font, New System.Drawing.Size(Me.DescriptionLabel.Width, Integer.MaxValue), System.Windows.Forms.TextFormatFlags.WordBreak).Height + 10
        ' A blank code text collapses the panel, so the form shrinks to description and buttons.
        If Me.VbEditor.Text.Trim.Length = 0 Then Me.CodePanel.Height = 0
        Me.CodePanel.Top = Me.DescriptionLabel.Top + Me.DescriptionLabel.Height + 10
        ' Example: description top 20 and height 55 put the panel at 85; with panel height 0 and
        ' button panel 40 the form is 85 + 0 + 40 + 60 = 185.
        Me.Height = Me.CodePanel.Top + Me.CodePanel.Height + Me.ButtonPanel.Height + 60

    End Sub

    Private Sub frmProblem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ShowProblem()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PrintProblem()
        Call ReportCommands.ShowShortRecordDetail(Me.problemId)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        Call PrintProblem()
    End Sub

    Private Sub btnCancel_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelActionButton.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call PrintProblem()
    End Sub

    Private Sub ProjectReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ReportCommands.ShowNamedReport(Me.projectId, Me.projectName, 0)
    End Sub

    Private Sub ProjectListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ReportCommands.ShowListing(Me.projectId, Me.projectName)
    End Sub

    Private Sub ProjectNamedListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ReportCommands.ShowNamedListing(Me.projectId, Me.projectName, 0)
    End Sub

    Private Sub llProblemTypes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EditProblemTypeLink.LinkClicked
        Dim frm As New frmEditProblemType
        ' The dialog gets the type id loaded by ShowProblem, so Load must already have run.
        frm.ProblemTypeId = Me.problemTypeId
        frm.ShowDialog()
    End Sub
End Class
