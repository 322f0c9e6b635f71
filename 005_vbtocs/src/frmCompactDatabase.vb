' Lets the user shrink the application's database file. On load it records and shows the file's
' size. On request it can first clear several groups of tables, then closes the connection, runs
' an external compaction program on the file and waits for it. It then shows the new size and the
' percentage saved and reopens the database. The size is read fresh from disk on every call.
Imports System.IO
Public Class frmCompactDatabase

    ''' <summary>
    ''' Size in bytes captured when the form loads; it is the baseline for the reduction percentage.
    ''' </summary>
    Private mintOriginalSize As Integer

    Private Sub frmCompactDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mintOriginalSize = MyOriginalSize()
            FileNameLabel.Text = ModOleDb.DatabaseFileName()
            SizeBeforeLabel.Text = MyOriginalSizeForShow()
            SizeAfterLabel.Text = String.Empty
            StatusLabel.Text = String.Empty
            ReductionLabel.Text = String.Empty

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Function MyOriginalSizeForShow() As String
        ' Zero decimals with digit grouping, so 1234567 bytes shows as "1,234,567" where the
        ' culture groups with commas.
        Return FormatNumber(MyOriginalSize, 0, TriState.False, TriState.False, TriState.True)
    End Function
    Private Function MyOriginalSize() As Integer
        Dim fi As New FileInfo(ModOleDb.DatabaseFileName())
        Return fi.Length
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub btnCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompressButton.Click
        Try
            If DeleteDetailsCheckBox.Checked Then
                MyShowStatus("Deleting content of details tables...")
                ModOleDb.ExecSql("")

                MyShowStatus("Deleting content of master lines tables...")
                ModOleDb.ExecSql("")

                MyShowStatus("Deleting content of periodical details tables...")
                ModOleDb.ExecSql("")

                MyShowStatus("Deleting content of print history table...")
                ModOleDb.ExecSql("")

                MyShowStatus("Deleting content of print invoice details tables...")
                ModOleDb.ExecSql("")

            End If

            MyShowStatus("Compacting database, this operation may take about 5 minutes...")
            ' The connection is closed before the external program runs and reopened only after
            ' the new size is measured.
            ModOleDb.CloseDatabase()
            MyShowStatus("")
            Dim compactProcess As New Process()
            compactProcess.StartInfo.FileName = "Compact_Database.exe"
            compactProcess.StartInfo.WorkingDirectory = ""
            compactProcess.StartInfo.Arguments = ModOleDb.DatabaseFileName() & ""
            compactProcess.Start()
            ' Blocks until the program exits, so the size read next reflects the compacted file.
            compactProcess.WaitForExit()

            ' Re-reads the file from disk, so this shows the post-compaction size.
            SizeAfterLabel.Text = MyOriginalSizeForShow()
            ' E.g. 1,000,000 bytes before and 600,000 after gives 400,000 / 1,000,000 = 0.4, shown
            ' as 40%.
            ReductionLabel.Text = FormatPercent((mintOriginalSize - MyOriginalSize()) / mintOriginalSize, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            MyShowStatus("Compaction completed successfully...")
            ModOleDb.OpenDatabase()
            MyShowStatus("Reconnect to compacted database successfully")
        Catch ex As Exception
            HandleException(ex)
        End Try


    End Sub

    Private Sub MyShowStatus(ByVal status As String)
        StatusLabel.Text = status
        ' Lets the label repaint before the next blocking step starts.
        Application.DoEvents()
    End Sub
End Class
