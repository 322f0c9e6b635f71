''' <summary>
''' Edits one row of ProblemTypes and reports the result to its caller. On load it fills the text
''' boxes and the severity combo from the row whose ID is ProblemTypeId, and counts the problems of
''' that type that also appear in ProblemsView. OK maps the combo text back to a number, updates the
''' row, then copies the trimmed values into the shared fields and sets OkPressed. Cancel only
''' clears OkPressed. ProblemTypeId must be set before the form loads.
''' </summary>
Public Class frmEditProblemType

    Public ProblemTypeId As Integer
    ''' <summary>
    ''' These are Shared, so the caller can still read them after the form instance has closed.
    ''' </summary>
    Public Shared OkPressed As Boolean
    Public Shared Severity As String
    Public Shared ShortDescription As String
    Public Shared LongDescription As String

    Private Sub frmEditProblemType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim nSeverity As Integer
        Dim rc As Hashtable = ModOleDb.GetQueryRow("SELECT * FROM ProblemTypes where ID=?", ProblemTypeId)

        txtShortDescription.Text = CStr(rc.Item("ShortDescription"))
        txtLongDescription.Text = CStr(rc.Item("LongDescription"))
        nSeverity = CInt(rc.Item("Severity"))
        ' Severity numbers 1 to 4 map to these labels, which must match the strings in btnOk_Click
        ' exactly. Any other value only shows a message and leaves the combo text unchanged.
        Select Case nSeverity
            Case 1
                cboSeverity.Text = "Indstruktion"
            Case 2
                cboSeverity.Text = "Advarsel"
            Case 3
                cboSeverity.Text = "Fejl"
            Case 4
                cboSeverity.Text = "Generel Fejl"
            Case Else
                MsgBox("Fejl i strukturen af programmets database. Sværhedsgrad:" & CStr(nSeverity))
        End Select

        Dim sSql As String = "select count(*) from Problems p inner join ProblemsView pv on pv.IdProblem=p.Id where p.ProblemType=" & CStr(ProblemTypeId)
        i = ModDatabaseCommon.ExecSqlReturnFirstInt(sSql)
        ' The label's design text serves as a format string: a {0} placeholder becomes the count,
        ' so a count of 5 gives that text with 5 in its place.
        llInstances.Text = String.Format(llInstances.Text, i)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        OkPressed = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim nSeverity As Integer
        Dim sSql As String

        Try

            ' Text outside the four labels exits before any update, and the form stays open.
            nSeverity = 0
            Select Case cboSeverity.Text.Trim
                Case "Indstruktion"
                    nSeverity = 1
                Case "Advarsel"
                    nSeverity = 2
                Case "Fejl"
                    nSeverity = 3
                Case "Generel Fejl"
                    nSeverity = 4
                Case Else
                    MsgBox("Fejl i strukturen af programmets database. Sværhedsgrad:" & cboSeverity.Text.Trim)
                    Exit Sub
            End Select

            ' Text values go through SqlString, while the numbers are concatenated from integers.
            sSql = "UPDATE ProblemTypes set ShortDescription=" & ModDatabaseCommon.SqlString(txtShortDescription.Text.Trim) & _
              ", LongDescription=" & ModDatabaseCommon.SqlString(txtLongDescription.Text.Trim) & _
              ", Severity=" & CStr(nSeverity) & _
              " where Id=" & CStr(ProblemTypeId)
            ModOleDb.ExecSql(sSql)

            ' These are set only after ExecSql returns. If it throws, HandleException runs and the
            ' form stays open.
            OkPressed = True
            Severity = cboSeverity.Text.Trim
            ShortDescription = txtShortDescription.Text.Trim
            LongDescription = txtLongDescription.Text.Trim

            Me.Close()

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub llInstances_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llInstances.LinkClicked
        Dim f As frmProblemsForType

        Try
            f = New frmProblemsForType
            f.ProblemTypeId = ProblemTypeId
            f.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


End Class
