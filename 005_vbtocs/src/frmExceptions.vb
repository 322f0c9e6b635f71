''' <summary>
''' Reads a tab-separated exception log, groups records by their full exception text and shows how
''' often each text occurred and in which project paths. DoLoad rebuilds two dictionaries keyed by
''' exception text and fills the exception list from them. Selecting an exception fills the project
''' list from the same dictionaries, and double-clicking a project opens its conversion results. The
''' raw file text is kept so Save writes back exactly what was last loaded.
''' </summary>
Public Class frmExceptions
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Exception text mapped to occurrence counts per project path, so the inner key count is the
    ''' number of distinct projects for that text.
    ''' </summary>
    Private _ExceptionCounts As New Dictionary(Of String, Dictionary(Of String, Integer))
    ''' <summary>
    ''' Total occurrences per exception text, always equal to the sum of that text's inner counts in
    ''' _ExceptionCounts.
    ''' </summary>
    Private _ProjectCounts As New Dictionary(Of String, Integer)
    Private _Text As String
    Private Sub frmExceptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoLoad(ModCommon.ExceptionLogPath)
    End Sub
    Private Sub DoLoad(ByVal pName As String)
        Try
            ' All state is cleared before the file is opened, so a failed read leaves empty lists
            ' rather than data from the previous log.
            lvExceptions.Items.Clear()
            lvProjects.Items.Clear()
            txtException.Text = String.Empty
            Me.Text = "Exceptions - " + pName
            _ExceptionCounts = New Dictionary(Of String, Dictionary(Of String, Integer))
            _ProjectCounts = New Dictionary(Of String, Integer)
            _Text = String.Empty
            Dim stream As New System.IO.StreamReader(pName)
            _Text = stream.ReadToEnd()
            ' Splits on carriage return only, so with CRLF endings every piece after the first
            ' keeps a leading line feed, which also ends up in continuation text.
            Dim strings() As String = _Text.Split(vbCr)
            stream.Close()
            Dim prevMethodName As String = String.Empty
            Dim prevProjectPath As String = String.Empty
            Dim prevExceptionText As String = String.Empty
            Dim intLoop As Integer = 0
            ' A record is counted only when the next header arrives or after the loop, so the
            ' pending method, path and text carry over between iterations.
            For Each line As String In strings
                If line.Trim.Length = 0 Then Continue For
                Dim tokens() As String = line.Split(vbTab)
                ' A header has exactly three tab fields, method, project path and first exception
                ' line, as in "M<tab>C:\p\a.vbproj<tab>System.NullReferenceException"; any other
                ' line continues the pending text.
                If tokens.Length = 3 Then
                    ' An empty method name means nothing is pending, so the first header counts
                    ' nothing, and continuation lines before it are overwritten below.
                    If prevMethodName <> String.Empty Then
                        If Not _ExceptionCounts.ContainsKey(prevExceptionText) Then _ExceptionCounts.Add(prevExceptionText, New Dictionary(Of String, Integer))
                        If Not _ProjectCounts.ContainsKey(prevExceptionText) Then _ProjectCounts.Add(prevExceptionText, 0)
                        If Not _ExceptionCounts(prevExceptionText).ContainsKey(prevProjectPath) Then _ExceptionCounts(prevExceptionText).Add(prevProjectPath, 0)
                        _ExceptionCounts(prevExceptionText)(prevProjectPath) += 1
                        _ProjectCounts(prevExceptionText) += 1
                        intLoop += 1
                    End If
                    prevMethodName = tokens(0)
                    prevProjectPath = tokens(1)
                    prevExceptionText = tokens(2)
                Else
                    ' Only the part before the first tab is kept from a continuation line.
                    prevExceptionText += (ControlChars.Lf + tokens(0))
                End If
            Next
            ' Flushes the last record, which no following header would count.
            If prevMethodName <> String.Empty Then
                If Not _ExceptionCounts.ContainsKey(prevExceptionText) Then _ExceptionCounts.Add(prevExceptionText, New Dictionary(Of String, Integer))
                If Not _ProjectCounts.ContainsKey(prevExceptionText) Then _ProjectCounts.Add(prevExceptionText, 0)
                If Not _ExceptionCounts(prevExceptionText).ContainsKey(prevProjectPath) Then _ExceptionCounts(prevExceptionText).Add(prevProjectPath, 0)
                _ExceptionCounts(prevExceptionText)(prevProjectPath) += 1
                _ProjectCounts(prevExceptionText) += 1
                intLoop += 1
            End If
            ToolStripStatusLabel1.Text = CStr(intLoop) + " total exceptions"
            For Each exceptionText As String In _ExceptionCounts.Keys
                Dim item As New ListViewItem(exceptionText)
                item.SubItems.Add(CStr(_ProjectCounts(exceptionText)))
                ' Share of all occurrences, for example 3 of 12 gives 0.25, formatted as a
                ' percentage with the percent sign removed. With no records the loop body never
                ' runs, so intLoop is never zero here.
                item.SubItems.Add(Replace(FormatPercent(_ProjectCounts(exceptionText) / intLoop), "%", String.Empty))
                item.SubItems.Add(CStr(_ExceptionCounts(exceptionText).Keys.Count))
                lvExceptions.Items.Add(item)
            Next
            lvExceptions.SetColors()
            lvExceptions.EnableColumnSorting()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    Private Sub lvExceptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvExceptions.SelectedIndexChanged
        Dim selectedItem As ListViewItem = lvExceptions.SelectedItem()
        If selectedItem Is Nothing Then Return
        txtException.Text = selectedItem.Text
        lvProjects.Items.Clear()
        ' The item text is the full exception text, which is the dictionary key filled by the same
        ' DoLoad call.
        For Each projectPath As String In _ExceptionCounts(selectedItem.Text).Keys
            Dim projectItem As New ListViewItem(projectPath)
            projectItem.SubItems.Add(CStr(_ExceptionCounts(selectedItem.Text)(projectPath)))
            lvProjects.Items.Add(projectItem)
        Next
        lvProjects.EnableColumnSorting()
        lvProjects.SetColors()
    End Sub

    Private Sub lvProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProjects.DoubleClick
        Dim selectedItem As ListViewItem = lvProjects.SelectedItem()
        If selectedItem Is Nothing Then Return
        ' Finds or creates the project id for this path, then opens its results on the Files view
        ' with the Visual Studio version left undetermined.
        Dim lngId As Integer = ModDatabaseCommon.InsertOrFindProject(selectedItem.Text)
        Dim frm As New frmProjectConversionResults(lngId, VisualStudioVersionEnum.Undetermined, InitialView.Files)
        frm.Show()
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim strFileName As String = OpenFileDialog1.FileName
                DoLoad(strFileName)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Try
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim strFileName As String = SaveFileDialog1.FileName
                Dim stream As New System.IO.StreamWriter(strFileName)
                ' Writes the raw text read by DoLoad, not the computed counts.
                stream.Write(_Text)
                stream.Close()
                ToolStripStatusLabel1.Text = "Saved " + strFileName
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Class
