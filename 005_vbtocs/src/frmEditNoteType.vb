''' <summary>
''' Edits one note type row: on load it reads the row for NoteTypeId, turns SeverityNumber 1–4 into
''' a name for the combo, and writes that type's note count into the link label. OK turns the name
''' back into a number, updates the row, and publishes the saved values in shared fields with
''' OkPressed; Cancel clears OkPressed. Callers set NoteTypeId before showing the form.
''' </summary>
Public Class frmEditNoteType
    Public NoteTypeId As Integer

    ''' <summary>
    ''' Shared fields outlive the closed form. Severity and both descriptions change only on a
    ''' successful OK, so after Cancel they still hold earlier values.
    ''' </summary>
    Public Shared OkPressed As Boolean
    Public Shared Severity As String
    Public Shared ShortDescription As String
    Public Shared LongDescription As String

    Private Sub InitDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql As String
        Dim iSevNum As Integer
        Dim iCount As Integer

        Dim ht As Hashtable = ModOleDb.GetQueryRow("select * from tNoteTypes where NoteTypeId = ?", NoteTypeId)
        Me.ShortDescriptionBox.Text = CType(ht("ShortDescription"), String)
        Me.LongDescriptionBox.Text = CType(ht("LongDescription"), String)

        ' This mapping mirrors the one in btnOk_Click. For example, 3 shows "Severe" and OK writes
        ' 3 back. Any other value leaves the combo text unchanged and shows a message.
        iSevNum = CType(ht("SeverityNumber"), Integer)
        Select Case iSevNum
            Case 1
                Me.SeverityCombo.Text = "Normal"
            Case 2
                Me.SeverityCombo.Text = "Moderate"
            Case 3
                Me.SeverityCombo.Text = "Severe"
            Case 4
                Me.SeverityCombo.Text = "Critical"
            Case Else
                MsgBox("Unhandled severity in form click handler. value = " & CType(iSevNum, String))
        End Select

        sql = "Select Count(*) from tnotes where NoteTypeId = " & CType(NoteTypeId, String)
        iCount = ExecSqlReturnFirstInt(sql)
        ' The label's designed text acts as the format string. With a count of 7, a "{0}"
        ' placeholder in it becomes "7".
        InstancesLink.Text = String.Format(InstancesLink.Text, iCount)                 ' Put the Instance count into the link label
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        OkPressed = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim sql As String
        Dim iSevNum As Integer

        Try
            iSevNum = 0
            ' An unmatched name exits without saving, so the form stays open and OkPressed is not
            ' changed.
            Select Case Me.SeverityCombo.Text.Trim
                Case "Normal"
                    iSevNum = 1
                Case "Moderate"
                    iSevNum = 2
                Case "Severe"
                    iSevNum = 3
                Case "Critical"
                    iSevNum = 4
                Case Else
                    MsgBox("Unhandled severity in form click handler. value = " & Me.SeverityCombo.Text.Trim)
                    Exit Sub
            End Select

            sql = "update tNoteTypes set ShortDescription = " & SqlString(Me.ShortDescriptionBox.Text.Trim) & _
                ", LongDescription = " & SqlString(Me.LongDescriptionBox.Text.Trim) & ", SeverityNumber = " & _
                CType(iSevNum, String) & " where NoteTypeId = " & CType(NoteTypeId, String)
            ' If ExecSql throws, HandleException runs, the form stays open and the shared fields
            ' are not touched.
            ModOleDb.ExecSql(sql)
            OkPressed = True
            Severity = Me.SeverityCombo.Text.Trim                 ' Return the decoded Severity name in the Global Variable
            ShortDescription = Me.ShortDescriptionBox.Text.Trim
            LongDescription = Me.LongDescriptionBox.Text.Trim

            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub llInstances_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles InstancesLink.LinkClicked
        Try
            Dim f As New frmNotesForType
            f.NoteTypeId = NoteTypeId
            ' Show is non-modal, so this dialog stays usable while the list is open.
            f.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
