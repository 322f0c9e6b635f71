''' <summary>
''' Shows one conversion note in a dialog. The constructor that takes project and note ids looks up
''' the project description and directory and stores both ids. The Load handler then reads that
''' note's row, fills both code editors and the labels, and resizes the form to fit. Load depends on
''' CurrentNoteId being set, so using only the parameterless constructor leaves it at zero. The
''' print handlers pass the stored ids and directory on, and the edit link passes the note type id
''' saved in Load.
''' </summary>
Public Class frmNote

    Private CurrentNoteId As Integer
    Private CurrentProjectId As Integer
    Private ProjectDir As String
    Private SeverityId As Integer
    Private ProjectDesc As String
    Private VbLine As Integer
    Private CSharpLine As Integer
    Private NoteTypeId As Integer

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Calls the parameterless constructor first so the designer controls exist before the project
    ''' lookup and field assignments.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, ByVal noteId As Integer)
        Me.New()

        ' Hole Infos zum Projekt:
        ' Projekt-Directory 
        ModDatabaseCommon.GetProjectNameDirectory(projectId, ProjectDesc, ProjectDir)

        CurrentNoteId = noteId
        CurrentProjectId = projectId

    End Sub

#Region "Gehe zu Code im Editor"

    Private Sub frmNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Edit-Link ausblenden
        llEditNoteType.Visible = False

        ' The item indexes read below follow this column order: 0 VbCode, 1 VbLine, 2 File, 3
        ' CsCode, 4 CsLine, and so on up to 11 TfsBlockId.
        Dim sql As String = "SELECT VbCode, VbLine, File, CsCode, CsLine, SeverityDesc, Description, TypeName, TypeId, SeverityId, TfsItemId, TfsBlockId FROM Note " & _
            "LEFT JOIN Severity USING (SeverityId) " & _
            "LEFT JOIN NoteType USING (TypeId) WHERE NoteId = " & CurrentNoteId

        ' Items are read without null checks, so a note row must come back and each column read
        ' below must hold a value.
        Dim row As DataRow = ModDatabaseCommon.ExecSqlReturnFirstRow(sql)

        ' Quellcode ermitteln:
        seCSharp.Text = row.Item(3)
        ' Zeilennummer
        seCSharp.Document.Lines(0).CustomLineNumber = row.Item(4)
        ' The stored C# line is also kept in a field, alongside being shown as the first line's
        ' number.
        CSharpLine = row.Item(4)

        ' Immer sichtbar, ist einfacher:
        seCSharp.LineNumberMarginVisible = True

        lblFile.Text = row.Item(2)

        seVb.Text = row.Item(0)
        ' Zeilennummer
        seVb.Document.Lines(0).CustomLineNumber = row.Item(1)
        VbLine = row.Item(1)
        ' Immer sichtbar, ist einfacher:
        seVb.LineNumberMarginVisible = True

        lblNoteType.Text = row.Item(5)

        lblDescription.Text = row.Item(6)

        lblSeverity.Text = row.Item(7)

        SeverityId = row.Item(9)

        'NoteType speichern im Form --> für Edit Form
        NoteTypeId = row.Item(8)

        ' Höhe neu berechnen (falls es z.B. eine Leerzeile gibt otder es in mehr als einer Zeile geht)
        lblDescription.Height = modVbtocs.FindLabelHeight(lblDescription)

        ' A VB snippet that is empty or only whitespace collapses the code panel, so the form
        ' shrinks to the description.
        If seVb.Text.Trim.Length = 0 Then
            pnlCode.Height = 0
        End If

        ' If the description has top 40 and height 30, the panel top is 85. With panel height 0
        ' and a button panel of 35, the form height becomes 180.
        pnlCode.Top = lblDescription.Top + lblDescription.Height + 15
        Me.Height = pnlCode.Top + pnlCode.Height + FlowLayoutPanel1.Height + 60

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Prints the conversion note report for CurrentNoteId; the Print button reaches it.
    ''' </summary>
    Private Sub GotoCode()
        ModPrintReports.PrintConversionNote(CurrentNoteId)
    End Sub

#Region "Buttons Click"

    Private Sub btnPrintClose_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        GotoCode()

    End Sub

#End Region

#End Region

    Private Sub GotoVb(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ModPrintReports.PrintConversionNote(CurrentNoteId)
    End Sub

    Private Sub GotoCSharpReport(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintNotesBySeverity(CurrentProjectId, ProjectDir, 0)
    End Sub

    Private Sub GotoCSharp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintNotesByFile(CurrentProjectId, ProjectDir)
    End Sub

    Private Sub GotoAlternateReport(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModPrintReports.PrintNotesByType(CurrentProjectId, ProjectDir, 0)
    End Sub

    Private Sub llEditNoteType_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEditNoteType.LinkClicked

        ' Shows the editor modally with the type id saved in Load; this form's labels are not
        ' reloaded afterwards.
        Dim frm As New frmEditNoteType
        frm.NoteTypeId = NoteTypeId
        frm.ShowDialog()
    End Sub

End Class
