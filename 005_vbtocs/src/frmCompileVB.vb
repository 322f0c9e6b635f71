' Lists Visual Studio project files with their versions and rebuilds each one in turn by running
' that version's devenv. Each row is marked as compiled, failed, or missing its Visual Studio. The
' caller fills FileNames before the form loads, and Load turns each key into a list row whose Tag
' holds the key. The compile click reads the Tag and the version column back to launch each build,
' and keeps each log's text in FinishedFiles by key. Selecting a row shows that output, and a
' double-click or the menu opens the selected project in its version.
Imports System.IO

Public Class frmCompileVB

#Region " Declarations "

   ''' <summary>
   ''' Must be assigned before the form is shown, since Load enumerates it; keys become each row's
   ''' Tag and the path handed to devenv.
   ''' </summary>
   Public FileNames As Dictionary(Of String, VisualStudioVersionEnum)
   ''' <summary>
   ''' Maps a project key to its full build-log text; it is rebuilt on each compile click and read
   ''' when a row is selected.
   ''' </summary>
   Private FinishedFiles As New Dictionary(Of String, String)
   ' The item's text while and after a project builds; c_wrench & version & c_sStatus when that
   ' Visual Studio is not installed.
   Private Const c_wrench As String = "Visual Studio "
   Private Const c_sStatus As String = " is not installed"
   Private Const c_sStatusCompiling As String = "Compiling..."
   Private Const c_sStatusCompiled As String = "Compiled"
   Private Const c_sStatusError As String = "Errors"
   ' devenv "<project>" /rebuild Debug /out "<log>"; the log says "0 failed" when all built.
   Private Const c_sLogfileName As String = "\VBCompile.log"
   Private Const c_sParameters As String = """ /rebuild Debug /out """
   Private Const c_sCompiledOK As String = "0 failed"

#End Region

#Region " Events "

   Private Sub frmCompileVB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Try

         lvProjects.Items.Clear()

         For Each sKey As String In FileNames.Keys
            Dim aList() As String = Split(sKey)        ' We just want to display the file name.
            Dim lvItem As New System.Windows.Forms.ListViewItem("")
            lvItem.Tag = sKey
            ' Split with no delimiter breaks the key at spaces, so this column holds the text
            ' after the last space.
            lvItem.SubItems.Add(aList(UBound(aList)))
            lvItem.SubItems.Add(VisualStudioVersionToString(FileNames.Item(sKey)))
            lvProjects.Items.Add(lvItem)
         Next
         lvProjects.SetColors()
         lblSelected.Text = lvProjects.Items.Count

      Catch ex As Exception
         HandleException(ex)
      End Try

   End Sub

   Private Sub btnCompile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompile.Click
      Dim sCommand As String
      Dim lvItem As System.Windows.Forms.ListViewItem
      Dim oProcess As System.Diagnostics.Process
      Dim sFileName, sLogFile As String
      Dim sr As System.IO.StreamReader
      Dim sArguments, sResults As String
      Dim eResultsVersion As VisualStudioVersionEnum

      Try

         ' The button stays disabled until every row is processed, and DoEvents lets the form
         ' repaint before the blocking loop begins.
         btnCompile.Enabled = False
         Application.DoEvents()

         lvProjects.SetColors()
         ' The counters live only in the label text and are parsed with CInt on each increment, so
         ' they must start as numeric text.
         lblSuccessful.Text = "0"
         lblUnsuccessful.Text = "0"
         ' A fresh dictionary per run means the later Add cannot collide, since each Tag is a
         ' distinct FileNames key.
         FinishedFiles = New Dictionary(Of String, String)
         ProgressBar1.Minimum = 0
         ProgressBar1.Value = 0
         ProgressBar1.Maximum = lvProjects.Items.Count

         For Each lvItem In lvProjects.Items()
            lvItem.EnsureVisible()
            sFileName = CStr(lvItem.Tag)
            eResultsVersion = VisualStudioVersionFromString(lvItem.SubItems(2).Text)
            ' When the version column does not parse, the version is read from the project file
            ' itself.
            If eResultsVersion = VisualStudioVersionEnum.Undetermined Then eResultsVersion = ProjectFileVersion(sFileName)
            sCommand = VisualStudioPath(eResultsVersion)
            ' An empty path means that version was not found, so the row is marked and counted as
            ' unsuccessful without running anything.
            If sCommand = String.Empty Then
               lvItem.Text = c_wrench & lvItem.SubItems(2).Text & c_sStatus
               lblUnsuccessful.Text = CInt(lblUnsuccessful.Text) + 1
               lvItem.BackColor = Color.Salmon
            Else
               lvItem.Text = c_sStatusCompiling
               Application.DoEvents()
               sLogFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & c_sLogfileName
               ' For a path C:\p\a.vbproj the arguments become "C:\p\a.vbproj" /rebuild Debug /out
               ' "<log>", and the quotes keep paths with spaces whole.
               sArguments = Chr(34) & sFileName & c_sParameters & sLogFile & Chr(34)
               oProcess = Process.Start(sCommand, sArguments)
               ' The UI thread blocks here until devenv exits, so the log is complete before it is
               ' read.
               oProcess.WaitForExit()
               sr = New StreamReader(sLogFile)
               sResults = sr.ReadToEnd
               sr.Close()
               ' Every project writes to the same log path, so the file is removed once read and
               ' no leftover remains for the next project.
               File.Delete(sLogFile)
               ' Add the results for later viewing....
               FinishedFiles.Add(sFileName, sResults)
               ' Figure out status - did it succeed?
               If DidSuccessfullyCompile(sResults) Then
                  lvItem.Text = c_sStatusCompiled
                  lblSuccessful.Text = CInt(lblSuccessful.Text) + 1
               Else
                  lvItem.Text = c_sStatusError
                  lblUnsuccessful.Text = CInt(lblUnsuccessful.Text) + 1
                  lvItem.BackColor = Color.Salmon      ' Mark it in red if it was unsuccessful
               End If
               ProgressBar1.Value += 1
               Application.DoEvents()
            End If
         Next

         btnCompile.Enabled = True
         Application.DoEvents()

      Catch ex As Exception
         HandleException(ex)
      End Try

   End Sub

   Private Function DidSuccessfullyCompile(ByVal sResults As String) As Boolean

      ' InStr returns a 1-based position or 0, so any occurrence of the marker anywhere in the log
      ' counts as success.
      If InStr(sResults, c_sCompiledOK) > 0 Then
         Return True
      Else
         Return False
      End If

   End Function

   Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

      Try
         Me.Close()
      Catch ex As Exception
         HandleException(ex)
      End Try

   End Sub

   Private Sub lvProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjects.DoubleClick
      ' The double-click and the menu item share OpenFile, which acts only on the selected row.
      OpenFile()
   End Sub
   Private Sub lvProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjects.SelectedIndexChanged

      Try
         Dim lvItem As ListViewItem = lvProjects.SelectedItem()
         If lvItem Is Nothing Then Exit Sub
         ' Rows not built in the current run have no entry and clear the results box.
         If FinishedFiles.ContainsKey(lvItem.Tag.ToString) Then
            txtResults.Text = FinishedFiles.Item(lvItem.Tag.ToString)
         Else
            txtResults.Text = String.Empty
         End If
      Catch ex As Exception
         HandleException(ex)
      End Try

   End Sub
   Private Sub OpenVBNetProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenVBNetProjectToolStripMenuItem.Click
      OpenFile()
   End Sub
   Private Sub OpenFile()
      Try
         Dim lvItem As ListViewItem = lvProjects.SelectedItem()
         If lvItem Is Nothing Then Exit Sub
         Dim sFileName As String = CStr(lvItem.Tag)
         ' Unlike the compile loop, this does not fall back to the project file when the version
         ' column does not parse.
         Dim eVersion As VisualStudioVersionEnum = VisualStudioVersionFromString(lvItem.SubItems(2).Text)
         OpenVsProject(sFileName, eVersion)
      Catch ex As Exception
         HandleException(ex)
      End Try
   End Sub
   Private Sub RemoveSelectedProjectsFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedProjectsFromListToolStripMenuItem.Click
      Try
      Catch ex As Exception
         HandleException(ex)
      End Try
   End Sub

#End Region

End Class
