''' <summary>
''' Lets the user copy the database file to another path. The source starts as the current database
''' file name and the target starts empty. Copying saves the target's folder as the database
''' location, then closes the database, copies the file with overwrite and reopens it. Each step is
''' shown in a status label.
''' </summary>
Public Class frmMoveDatabaseFile

    Private Sub frmMoveDatabaseFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FromTextBox.Text = ModOleDb.DatabaseFileName()
            ToTextBox.Text = String.Empty
            Status(String.Empty)
        Catch excp As Exception
            HandleException(excp)
        End Try
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        Try
            Dim sFrom As String = FromTextBox.Text
            Dim sTo As String = ToTextBox.Text

            If IO.File.Exists(sTo) Then
                ' Answering No leaves the settings and the open database untouched.
                If MsgBox(String.Format("Target file [{0}] exist.  Overwrite file?", sTo), MsgBoxStyle.YesNo, "Overwrite file?") = MsgBoxResult.No Then _
                    Exit Sub
            End If

            ' Any "Data Source=" text is removed before the folder is taken, so "Data
            ' Source=C:\db\x.mdb" gives "C:\db".
            ApplicationSettings.DatabaseLocation = IO.Path.GetDirectoryName(Replace(sTo, "Data Source=", String.Empty))
            ApplicationSettings.SaveSettings()

            Status("Closing database.....")
            ModOleDb.CloseDatabase()

            Status("Copying database file...")
            ' If the copy throws, the handler runs and the database stays closed.
            IO.File.Copy(sFrom, sTo, True)

            Status("Re-opening database...")
            ModOleDb.OpenDatabase()
            Status("database re-opened.")

        Catch excp As Exception
            HandleException(excp)
        End Try
    End Sub

    Private Sub Status(ByVal sTxt As String)
        StatusLabel.Text = sTxt
        ' DoEvents lets the label repaint before the next blocking step.
        Application.DoEvents()
    End Sub

    Private Sub ReverseLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ReverseLink.LinkClicked
        ' Swaps source and target so the copy can go the other way.
        Dim sTemp As String = FromTextBox.Text
        FromTextBox.Text = ToTextBox.Text
        ToTextBox.Text = sTemp
    End Sub
End Class
