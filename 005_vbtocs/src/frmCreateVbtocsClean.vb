' Builds a cleaned template database from the working one. The Create button closes the shared
' ModOleDb connection, copies the source file over the template, and points ModOleDb.Con at the
' copy. It then deletes rows from the stipulation, observer and operation tables, and compacts the
' copy with an external tool. Finally it reopens the database through ModOleDb.OpenDatabase. Each
' step writes a progress line to lblStatus.
Imports System.Data.OleDb

Public Class frmCreateVbtocsClean

    Private Sub frmCreateVbtocsClean_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The two labels also serve as the copy source and target paths for the Create button.
            lblSourceDatabase.Text = ModOleDb.DatabaseFileName()
            lblTargetDatabase.Text = ModOleDb.DatabaseTemplateFileName()

            Me.lblStatus.Text = String.Empty

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCreateDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateDb.Click
        Try
            ' The shared connection is closed before the file copy.
            StatusMsg(vbCrLf & "Closing the database connection")
            ModOleDb.CloseDatabase()

            StatusMsg("Copying  'vbtocs.mdb.orig' to '" & ModOleDb.DatabaseTemplateFileName() & "'")
            ' Passing True overwrites an existing template file.
            System.IO.File.Copy(lblSourceDatabase.Text, lblTargetDatabase.Text, True)

            ' Replacing the shared Con makes the following ExecSql calls act on the template copy,
            ' not on the source.
            ModOleDb.Con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ModOleDb.DatabaseTemplateFileName() & ";")
            ModOleDb.Con.Open()

            StatusMsg("Deleting stipulation selection")
            ModOleDb.ExecSql("Delete from fac_StipulationSelection")

            StatusMsg("Deleting stipulation object constraint data")
            ModOleDb.ExecSql("Delete from ifsTrigger_StipulationObject")

            StatusMsg("Deleting stipulation object")
            ModOleDb.ExecSql("Delete from axl_StipulationObject")

            StatusMsg("Deleting operation observation types")
            ModOleDb.ExecSql("Delete from axl_OperationObservationType")

            StatusMsg("Deleting operation observers")
            ModOleDb.ExecSql("Delete from axl_OperationObserver")

            StatusMsg("Deleting operation mapping")
            ModOleDb.ExecSql("Delete from ifsTrigger_OperationMapping")

            StatusMsg("Deleting operation parameters")
            ModOleDb.ExecSql("Delete from ifsTrigger_OperationParameter")

            StatusMsg("Deleting operations")
            ModOleDb.ExecSql("Delete from axl_Operation")

            StatusMsg("")
            ModOleDb.ExecSql("")

            StatusMsg("")
            ModOleDb.ExecSql("")

            StatusMsg("")
            ModOleDb.ExecSql("")

            ' Closed here so the compaction tool runs without this connection open on the file.
            ModOleDb.Con.Close()

            StatusMsg("Compacting the database")

            Dim CompactProcess As New System.Diagnostics.Process

            CompactProcess.StartInfo.FileName = "Compact_Database.exe"
            CompactProcess.StartInfo.WorkingDirectory = "bin\Debug"
            ' The path is wrapped in quotes so that a path with spaces reaches the tool as one
            ' argument.
            CompactProcess.StartInfo.Arguments = """" & ModOleDb.DatabaseTemplateFileName() & """"

            CompactProcess.Start()
            ' Waiting for exit makes the size read below reflect the compacted file.
            CompactProcess.WaitForExit()


            Dim f As New System.IO.FileInfo(ModOleDb.DatabaseTemplateFileName())
            ' Zero decimals with digit grouping, so 1234567 bytes shows as "1,234,567" under a
            ' comma-grouping culture.
            Dim size As String = FormatNumber(f.Length, 0, False, False, True)

            ModOleDb.OpenDatabase()
            StatusMsg("Finished creating '" & ModOleDb.DatabaseTemplateFileName() & "', Size=" & size)

        Catch ex As Exception
            ' A failure at any step skips every later step, including reopening the database.
            HandleException(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the source database size, formatted the same way as the size in the finish message.
    ''' </summary>
    Private Function sizeOfOrigFile() As String
        Return FormatNumber(getSizeOfOrigFile, 0, False, False, True)
    End Function

    Private Function getSizeOfOrigFile() As Integer
        Dim f As New System.IO.FileInfo(ModOleDb.DatabaseFileName())
        Return f.Length
    End Function


    Private Sub StatusMsg(ByVal statusText As String)
        Me.lblStatus.Text = statusText
        ' DoEvents lets the label repaint while the work runs on the UI thread.
        Application.DoEvents()
    End Sub
End Class
