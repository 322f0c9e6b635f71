''' <summary>
''' Edits one ErrorType record chosen by the caller through ErrorTypeId, which must be set before
''' the form loads. Loading copies the row's fields and its severity name into the controls, then
''' shows in the instances link how many CompilerErrorData rows use this type. OK turns the severity
''' name back into an id and saves every field with one UPDATE. The shared OkPressed flag tells the
''' caller whether a save happened.
''' </summary>
Public Class frmEditErrorType
    Public ErrorTypeId As Integer
    Public Shared OkPressed As Boolean

    Private Sub frmEditErrorType_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Populate the form with the data pertaining to the given ErrorTypeId
        Dim aErrorType As Hashtable = ModOleDb.GetRow("ErrorType", ErrorTypeId)
        ErrorCodeTextBox.Text = CStr(aErrorType("ErrorCode"))
        ErrorMessageTextBox.Text = CStr(aErrorType("Message"))
        WarningLevelTextBox.Text = CStr(aErrorType("WarningLevel"))
        UrlTextBox.Text = CStr(aErrorType("Url"))


        'Lookup the enum in the severity table
        Dim iSeverity As Integer = CInt(aErrorType("Severity"))
        ' If no severity row is found, only a message appears and the combo box keeps its initial
        ' text, so the rest of the form still loads.
        Dim aSeverity As Hashtable = ModOleDb.GetRow("Severity", iSeverity)
        If aSeverity Is Nothing Then
            MsgBox("Error: Severity not found with ID=" & CStr(iSeverity))
        Else
            SeverityComboBox.Text = CStr(aSeverity("Name"))
        End If

        'Setup the how many link count
        Dim sql As String = "SELECT count(*) as HowMany FROM CompilerErrorData WHERE ErrorTypeId=" _
                            & CStr(ErrorTypeId)
        Dim iHowMany As Integer = ExecSqlReturnFirstInt(sql)
        ' The link's existing text is used as a format string, so a {0} in it is replaced by the
        ' count, e.g. "{0} instances" with 3 rows becomes "3 instances".
        InstancesLink.Text = String.Format(InstancesLink.Text, iHowMany)
    End Sub

    Private Sub llCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        OkPressed = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Try
            'Lookup the enum in the severity table
            Dim sql As String = "SELECT id FROM Severity WHERE Name=" & SqlString(SeverityComboBox.Text.Trim)
            Dim iSeverity As Integer = ExecSqlReturnFirstInt(sql)

            sql = "" _
                            & "UPDATE [ErrorType] " _
                            & "SET [ErrorCode] = {1} " _
                            & "   ,[Message] = {2} " _
                            & "   ,[Url] = {3} " _
                            & "   ,[WarningLevel] = {4} " _
                            & "   ,[Severity] = {0} " _
                            & "WHERE Id={5}"

            ' Placeholders follow argument position, so {0} is the severity id and {5} the row id.
            ' Text values go through SqlString, while the two integers are inserted as they are.
            sql = String.Format(sql, _
                                 iSeverity, _
                                 SqlString(ErrorCodeTextBox.Text), _
                                 SqlString(ErrorMessageTextBox.Text), _
                                 SqlString(UrlTextBox.Text), _
                                 SqlString(WarningLevelTextBox.Text.Trim), _
                                  ErrorTypeId)

            ModOleDb.ExecSql(sql)
            ' This is reached only if ExecSql did not throw; after an exception the form stays
            ' open and the flag is unchanged.
            OkPressed = True
            Me.Close()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub linkUrl_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UrlLink.LinkClicked
        If UrlTextBox.Text.Trim <> String.Empty Then
            OpenWebPage(UrlTextBox.Text.Trim)
        End If
    End Sub

    Private Sub llInstances_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles InstancesLink.LinkClicked
        Try
            Dim frm As New frmCompilerErrorsForType
            ' The list form gets the same id, so it shows the rows counted in the link.
            frm.ErrorTypeId = ErrorTypeId
            frm.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
