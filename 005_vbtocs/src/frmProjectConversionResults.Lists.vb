' Fills the results form's lists from one project's database rows and opens files in the code
' editors from them. LoadProblems and LoadNonConvertibleCode turn rows into ListView items whose
' Tag holds the row, and LoadFiles builds a folder tree whose nodes do the same. The double-click
' and selection handlers later read those Tags back by column position. Each opening path ends in
' LoadCodeFiles, which reads the source file and its target file into the two editors and records
' the open file in _currentFileName and _currentFileId. Tab titles show row counts, and a tab with
' no rows is removed until a later load has rows again.
Imports System.IO
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmProjectConversionResults
    Inherits System.Windows.Forms.Form

#Region " Conversion Problems "

    ''' <summary>
    ''' Columns are read here by names held in resources, while the double-click and details
    ''' handlers read the same Tag row by position, so both depend on one column order from
    ''' GetProblemData.
    ''' </summary>
    Public Sub LoadProblems()
        Try
            GetWarningListView().Items.Clear()

            Dim problems As System.Data.DataRowCollection = ModDatabase.GetProblemData(ProjectId)
            ' When no rows come back, the list stays cleared but the tab title and tab visibility
            ' are left as they were.
            If problems Is Nothing Then Exit Sub

            For Each row As DataRow In problems
                Dim problemId As Integer = row(StringResources.GetString(729982063))
                Dim problemType As String = row(StringResources.GetString(729959958))
                Dim category As String = row(StringResources.GetString(729985338))
                Dim description As String = row(StringResources.GetString(729941693))
                Dim lineNumber As Integer = row(StringResources.GetString(729981749))
                ' IIf evaluates both branches, which does no harm here because reading a DBNull
                ' column does not throw; null text and scope become empty strings, and a null read
                ' flag counts as unread.
                Dim lineText As String = IIf(IsDBNull(row(StringResources.GetString(730036178))), String.Empty, row(StringResources.GetString(730036178)))
                Dim scope As String = IIf(IsDBNull(row(StringResources.GetString(730036003))), String.Empty, row(StringResources.GetString(730036003)))
                Dim isRead As Boolean = IIf(IsDBNull(row(StringResources.GetString(730035977))), False, row(StringResources.GetString(730035977)))
                Dim item As New ListViewItem(problemType)
                item.Tag = row
                item.SubItems.Add(category)
                item.SubItems.Add(description)
                ' A zero line number shows as a blank cell rather than 0.
                item.SubItems.Add(IIf(lineNumber = 0, String.Empty, lineNumber))
                item.ImageIndex = GetProblemImageIndex(problemType)
                If isRead = True Then
                    MarkItemRead(item)
                Else
                    MarkItemUnread(item)
                End If
                GetWarningListView().Items.Add(item)
            Next

            GetWarningListView().BackColor = Color.White
            GetWarningListView().EnableColumnSorting()

            ' The title is prefix, count and suffix; with 3 rows, "3" sits between the two
            ' resource strings.
            GetSummaryTab().Text = StringResources.GetString(730035972) + CStr(problems.Count) + StringResources.GetString(729953889)
            ' An empty result removes the tab, and a later non-empty load adds it back at the end
            ' of the collection. Item 0 is selected only when at least one item exists, so
            ' Items(0) cannot fail.
            If problems.Count = 0 Then
                GetResultsTabs().TabPages.Remove(GetSummaryTab())
            Else
                If GetResultsTabs().TabPages.Contains(GetSummaryTab()) = False Then GetResultsTabs().TabPages.Add(GetSummaryTab())
                GetWarningListView().Items(0).Selected = True
            End If

            GetProjectColumn().AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            GetSeverityColumn().AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            clhdrLine.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        Catch ex As Exception

            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The type is upper-cased and matched against four resource strings, two of which share image
    ''' 5. A type that matches none falls through to ShouldntGetHere; if that call returns, the
    ''' function yields Integer's default of 0.
    ''' </summary>
    Private Function GetProblemImageIndex(ByVal problemType As String) As Integer
        Select Case problemType.ToUpper()
            Case StringResources.GetString(730036065)

                Return 6

            Case StringResources.GetString(730036092)

                Return 7

            Case StringResources.GetString(730036042)

                Return 5

            Case StringResources.GetString(730036039)

                Return 5

        End Select
        ShouldntGetHere()
    End Function

#End Region

#Region " Non Convertible Code "

    ''' <summary>
    ''' The row is read by column position: 0 file id, 1 path, 2 item type, 3 code text, 4 file
    ''' name, 5 and 7 line numbers, 8 and 9 target data, 11 the read flag. This loader has no Try,
    ''' so its exceptions propagate to the caller.
    ''' </summary>
    Private Sub LoadNonConvertibleCode()
        GetInfoListView().Items.Clear()

        Dim codeRows As System.Data.DataRowCollection = ModDatabase.GetErrorsData(ProjectId)
        If codeRows Is Nothing Then Exit Sub

        For Each row As DataRow In codeRows
            Dim fileId As Integer = row(0)
            Dim filePath As String = row(1)
            Dim itemType As String = row(2)
            Dim codeText As String = IIf(IsDBNull(row(3)), String.Empty, row(3))
            ' Text that matches the resource pattern loses its first three characters, because Mid
            ' is 1-based and starts at character 4.
            If (codeText Like StringResources.GetString(730036048)) Then
                codeText = Mid(codeText, 4)
            End If
            ' A leading output path is then removed, so the cell shows the text relative to
            ' _baseOutputPath.
            codeText = RemoveBaseOutputPath(codeText)
            Dim fileName As String = IIf(IsDBNull(row(4)), String.Empty, row(4))
            Dim lineNumber As Integer = row(5)
            Dim lineText As String = IIf(IsDBNull(row(6)), String.Empty, row(6))
            Dim targetLine As Integer = row(7)
            Dim targetFile As String = IIf(IsDBNull(row(8)), String.Empty, row(8))
            Dim targetText As String = IIf(IsDBNull(row(9)), String.Empty, row(9))
            Dim isRead As Boolean = IIf(IsDBNull(row(11)), False, row(11))
            Dim item As New ListViewItem(itemType)
            item.Tag = row
            item.SubItems.Add(fileName)
            item.SubItems.Add(codeText)
            ' The target line is added before the source line, so the columns run file name, code,
            ' target line, line.
            item.SubItems.Add(IIf(targetLine = 0, String.Empty, targetLine))
            item.SubItems.Add(IIf(lineNumber = 0, String.Empty, lineNumber))
            ' Every row takes its image from the same fixed type string, not from the row's own
            ' type.
            item.ImageIndex = GetProblemImageIndex(StringResources.GetString(729986949))
            If isRead Then
                MarkItemRead(item)
            Else
                MarkItemUnread(item)
            End If
            GetInfoListView().Items.Add(item)
        Next

        GetInfoListView().BackColor = Color.White
        GetInfoListView().EnableColumnSorting()
        GetLogTab().Text = StringResources.GetString(730035885) + CStr(codeRows.Count) + StringResources.GetString(729953889)
        If codeRows.Count = 0 Then
            GetResultsTabs().TabPages.Remove(GetLogTab())
        Else
            If GetResultsTabs().TabPages.Contains(GetLogTab()) = False Then GetResultsTabs().TabPages.Add(GetLogTab())
            GetInfoListView().Items(0).Selected = True
        End If

        clhdrType.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        clhdrNonconvertibleCode.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        clhdrFilename.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        clhdrLineNumber.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    ''' <summary>
    ''' Both sides are upper-cased and a resource pattern is appended to the base path, so the test
    ''' ignores case. On a match, Mid starts one past the base length: with a 10-character base
    ''' path, the result begins at character 11.
    ''' </summary>
    Private Function RemoveBaseOutputPath(ByVal text As String) As String
        If text.ToUpper Like _baseOutputPath.ToUpper + StringResources.GetString(730035850) Then
            Return Mid(text, _baseOutputPath.Length + 1)
        End If
        Return text
    End Function

#End Region

#Region " Scanned Files "

    Public Sub LoadFiles()
        Try
            GetProjectTree().Nodes.Clear()
            Dim nodCount As Integer = 0

            Dim files As System.Data.DataRowCollection = ModDatabase.GetFileData(ProjectId)
            ' If the query returns Nothing, the tree stays empty and the tab title is left
            ' unchanged.
            If files Is Nothing Then Exit Sub

            Dim projectIcon As Integer = GetFileIconIndex(_projectPath)

            If _projectFilePath Is Nothing Then Exit Sub

            ' The root label drops the last seven characters of _projectFilePath and includes the
            ' total row count. Left throws when the path is shorter than seven characters, and the
            ' Catch passes that to HandleException.
            Dim rootnode As New TreeNode(StringResources.GetString(729982473) & Strings.Left(_projectFilePath, _projectFilePath.Length - 7) & StringResources.GetString(730035842) & files.Count & StringResources.GetString(730035865), projectIcon, projectIcon)
            GetProjectTree().Nodes.Add(rootnode)

            For Each row As DataRow In files
                Dim fileId As Integer = ModDatabaseCommon.GetInteger(row, 0)
                Dim filePath As String = modVbtocs.GetString(row, 1)
                Dim fileExt As String = modVbtocs.GetString(row, 2)
                Dim fileType As Integer = ModDatabaseCommon.GetInteger(row, 3)

                Dim totalLines As Integer = ModDatabaseCommon.GetInteger(row, 4)
                Dim codeLines As Integer = ModDatabaseCommon.GetInteger(row, 5)

                Dim fileSize As Double = ModDatabaseCommon.GetDouble(row, 6)
                Dim problemCount As Integer = ModDatabaseCommon.GetInteger(row, 7)
                Dim nonConvertibleCount As Integer = ModDatabaseCommon.GetInteger(row, 8)
                Dim noteCount As Integer = ModDatabaseCommon.GetInteger(row, 9)
                AddFileToProjectTree(rootnode, row)

                ' Only the first row sets the tab's icon, using that file's icon index.
                If (nodCount = 0) Then
                    tpgScannedFiles.ImageIndex = GetFileIconIndex(filePath)
                End If

                nodCount += 1
            Next

            ' nodCount equals the number of rows processed, so it matches the count shown in the
            ' root label.
            tpgScannedFiles.Text = StringResources.GetString(730035947) + CStr(nodCount) + StringResources.GetString(729953889)
            rootnode.Expand()

            lvwFileWindows.EnableColumnSorting()

        Catch ex As Exception

            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Icons are cached by upper-cased file name, the segment after the last separator, so files
    ''' with the same name in different folders share the icon added for the first of them. A
    ''' missing file or one without an icon gets index 0 and nothing is cached, so it is tried again
    ''' next time.
    ''' </summary>
    Private Function GetFileIconIndex(ByVal filePath As String) As Integer
        If File.Exists(filePath) Then
            Dim pathParts() As String = Split(filePath, StringResources.GetString(729939989))
            Dim fileName As String = pathParts(UBound(pathParts))
            If _fileIndexes.ContainsKey(fileName.ToUpper) = False Then
                Dim fileIcon As Icon = ModIcons.GetIcon(filePath)
                If fileIcon Is Nothing Then
                    Return 0
                End If
                GetSmallImageList().Images.Add(fileIcon)
                ' The new image is the last one, so its index is Count - 1; with 4 images before
                ' the Add, it is 4.
                Dim imageIndex As Integer = GetSmallImageList().Images.Count - 1
                _fileIndexes.Add(fileName.ToUpper, imageIndex)
            End If
            Return _fileIndexes(fileName.ToUpper)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' A path inside the project folder becomes a chain of folder nodes under parentNode, one per
    ''' segment, with the file as the leaf. A path outside the folder is added as a single leaf
    ''' directly under parentNode.
    ''' </summary>
    Private Sub AddFileToProjectTree(ByVal parentNode As TreeNode, ByVal row As DataRow)
        Try

            Dim projectFolder As String = Path.GetDirectoryName(_projectPath)
            Dim fullPath As String = row(1)
            Dim relativePath As String = row(1)
            Dim iconIndex As Integer = GetFileIconIndex(fullPath)
            ' The prefix test ignores case and requires the full path to be longer than the
            ' folder, so the folder path itself never matches.
            If projectFolder.Length < fullPath.Length AndAlso Strings.Left(fullPath.ToUpper(), projectFolder.Length) = projectFolder.ToUpper Then
                ' Skips the folder and the one separator character after it: with a 4-character
                ' folder, Mid starts at character 6.
                relativePath = Mid(relativePath, projectFolder.Length + 2)
                Dim stringArray As String() = Split(relativePath, StringResources.GetString(729951057))
                Dim currentNode As TreeNode = parentNode
                For count As Integer = 0 To stringArray.Length - 2
                    ' Folder nodes are keyed by their text through Name, so later files in the
                    ' same folder reuse the node. A new folder node takes image 1 and the Tag of
                    ' the row that first created it.
                    If currentNode.Nodes.ContainsKey(stringArray(count)) = False Then
                        Dim node As New TreeNode(stringArray(count), 1, 1)
                        node.Tag = row
                        node.Name = node.Text
                        currentNode.Nodes.Add(node)
                    End If
                    currentNode = currentNode.Nodes(stringArray(count))
                Next
                ' The last segment is the file name, and it gets the file's own icon.
                Dim folderNode As New TreeNode(stringArray(stringArray.Length - 1), iconIndex, iconIndex)
                folderNode.Name = folderNode.Text
                folderNode.Tag = row
                currentNode.Nodes.Add(folderNode)
            Else
                Dim stringArray As String() = Split(relativePath, StringResources.GetString(729951057))
                Dim folderNode As New TreeNode(stringArray(stringArray.Length - 1), iconIndex, iconIndex)
                folderNode.Name = folderNode.Text
                folderNode.Tag = row
                parentNode.Nodes.Add(folderNode)
            End If

        Catch ex As Exception


            HandleException(ex)
        End Try
    End Sub

    Private Sub ProjectTree_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles ProjectTree.BeforeExpand
        Try
            ' Only a node whose image is 1 switches to 0 on expand, and collapse does the reverse,
            ' so images other than 0 and 1 are left alone.
            If e.Node.ImageIndex = 1 Then
                e.Node.ImageIndex = 0
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub ProjectTree_BeforeCollapse(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles ProjectTree.BeforeCollapse
        Try
            If e.Node.ImageIndex = 0 Then
                e.Node.ImageIndex = 1
            End If
        Catch ex As Exception

            HandleException(ex)
        End Try
    End Sub

    Private Sub LogSplit_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles LogSplit.SplitterMoved
        Try
            ' Keeps spnFileWindows five pixels to the right of the splitter.
            spnFileWindows.Left = GetLogSplit().SplitterDistance + 5
        Catch ex As Exception


            HandleException(ex)
        End Try
    End Sub

    Private Sub ProjectTree_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ProjectTree.DoubleClick
        Try

            Dim selectedNode As TreeNode = GetProjectTree().SelectedNode
            If selectedNode Is Nothing Then Exit Sub
            ' The root node has no Tag, so double-clicking it does nothing. A folder node carries
            ' the row of its first file and opens that file.
            If selectedNode.Tag Is Nothing Then Exit Sub

            Dim row As DataRow = selectedNode.Tag
            LoadCodeFiles(row(1), row(0))

        Catch ex As Exception


            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Forces a reload of the open file. Clearing _currentFileName and _currentFileId gets past the
    ''' same-file check in LoadCodeFiles, and removing the cached FileLineCrossReference lets
    ''' LoadCodeFiles build a new one.
    ''' </summary>
    Public Sub ReloadCurrentCodeFiles()
        Try
            Dim filePath As String = _currentFileName
            If filePath Is Nothing Then Exit Sub

            Dim fileScope As Integer = _currentFileId

            If (filePath.Trim.Length > 0 AndAlso fileScope <> 0) Then
                _currentFileName = String.Empty
                _currentFileId = 0
                Dim cachedState As FileLineCrossReference = Nothing
                If _fileStateCache.ContainsKey(fileScope) Then
                    cachedState = _fileStateCache(fileScope)
                    _fileStateCache.Remove(fileScope)
                End If

                LoadCodeFiles(filePath, fileScope)
                ' LoadCodeFiles leaves _currentFileName empty only when it exits before assigning
                ' it, as when the user answers No to the modified-editor prompt. The old name, id
                ' and cached state are then restored so the form still points at the file on
                ' screen.
                If _currentFileName = String.Empty Then
                    _currentFileName = filePath
                    _currentFileId = fileScope
                    If cachedState IsNot Nothing AndAlso Not _fileStateCache.ContainsKey(fileScope) Then
                        _fileStateCache.Add(fileScope, cachedState)
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The prompt comes first, and answering No leaves every field unchanged. An empty path, or the
    ''' path already open (compared without regard to case), also returns before any state changes.
    ''' </summary>
    Private Sub LoadCodeFiles(ByVal filePath As String, ByVal fileId As Integer)

        If (IsSourceModified() OrElse IsTargetModified()) Then
            If MsgBox(StringResources.GetString(730035962), MsgBoxStyle.YesNo, StringResources.GetString(730035731)) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If filePath = String.Empty Then Exit Sub
        If _currentFileName IsNot Nothing AndAlso _currentFileName.ToUpper() = filePath.ToUpper Then Exit Sub
        ' These three flags stay set while the editors are refilled and the markers refreshed, and
        ' are cleared only at the end.
        _isConverting = True
        _currentFileId = fileId
        _isRecheck = True

        _isConverting2 = True
        _editorLines(GetSourceEditor()) = New List(Of DocumentLine)
        _editorLines(GetReportEditor()) = New List(Of DocumentLine)

        Try
            ' _currentFileName is set before reading because GetTargetFilePath derives the target
            ' path from it. A read failure puts a message and the path in the editor instead of
            ' the file text.
            _currentFileName = filePath
            GetSourceEditor().Text = modVbtocs.ReadCodeFile(filePath)
            GetSourceEditor().Document.Outlining.RootNode.ExpandDescendants()
        Catch ex As Exception
            GetSourceEditor().Text = StringResources.GetString(730035832) + filePath
            HandleException(ex)
        End Try

        Dim csFilePath As String = String.Empty
        Try
            csFilePath = GetTargetFilePath()
            GetReportEditor().Text = modVbtocs.ReadCodeFile(csFilePath)
            GetReportEditor().Document.Outlining.RootNode.ExpandDescendants()
        Catch ex As Exception
            GetReportEditor().Text = StringResources.GetString(730035832) + csFilePath
            HandleException(ex)
        End Try
        ShowActiveTabContent()

        ' An existing entry for this file id is kept. ReloadCurrentCodeFiles removes it first so
        ' that a fresh FileLineCrossReference is built.
        If (Not _fileStateCache.ContainsKey(fileId)) Then
            _fileStateCache.Add(fileId, New FileLineCrossReference(fileId))
        End If

        ' Newly loaded text has no edits, so both save buttons start disabled.
        GetSaveVBButton().Enabled = False
        GetSaveCSButton().Enabled = False

        RefreshSourceMarkers()
        RefreshTargetMarkers()
        _isRecheck = False
        _isConverting2 = False

        _isConverting = False
    End Sub

    ''' <summary>
    ''' The current file's path is made relative to the project folder; if the result does not match
    ''' the resource pattern, the base output path is put in front of it.
    ''' </summary>
    Private Function GetTargetFilePath() As String
        Dim targetPath As String = ModCommon.GetRelativePath(_currentFileName, Path.GetDirectoryName(_projectPath))
        If Not targetPath Like StringResources.GetString(730035779) Then
            targetPath = _baseOutputPath + targetPath
        End If
        Return targetPath
    End Function

#End Region

#Region " ListView Double Click Events and Context Menus "

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub FileWindows_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwFileWindows.DoubleClick
        OpenSelectedFileWindow()
    End Sub

    ''' <summary>
    ''' In the Tag row, column 1 is the path and column 0 the id, the same layout the tree nodes
    ''' use.
    ''' </summary>
    Private Sub OpenSelectedFileWindow()
        Dim selectedItem As ListViewItem = lvwFileWindows.SelectedItem
        If selectedItem Is Nothing Then Exit Sub

        Dim row As DataRow = selectedItem.Tag
        LoadCodeFiles(row(1), row(0))
    End Sub

    ''' <summary>
    ''' Each of these three selection helpers returns the selected item's Tag row, or Nothing when
    ''' no item is selected.
    ''' </summary>
    Private Function GetSelectedProblemRow() As DataRow
        Dim selectedItem As ListViewItem = GetWarningListView().SelectedItem
        If selectedItem Is Nothing Then Return Nothing

        Return selectedItem.Tag
    End Function

    Private Function GetSelectedResultRow() As DataRow
        Dim selectedItem As ListViewItem = GetResultsListView().SelectedItem
        If selectedItem Is Nothing Then Return Nothing

        Return selectedItem.Tag
    End Function

    Private Function GetSelectedNonConvertibleRow() As DataRow
        Dim selectedItem As ListViewItem = GetInfoListView().SelectedItem
        If selectedItem Is Nothing Then Return Nothing

        Return selectedItem.Tag
    End Function

    Private Sub Problems_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles WarningListView.DoubleClick
        'GOTO LINE NUMBER
        Dim row As DataRow = GetSelectedProblemRow()
        If row Is Nothing Then Exit Sub

        Dim csFileName As String = IIf(IsDBNull(row(8)), String.Empty, row(8))
        Dim lineNumber As Integer = row(5)
        ' A zero in column 5 means the problem has no line, so the project-level view is shown;
        ' otherwise the editors move to that line.
        If lineNumber = 0 Then
            ShowProjectProblem()
        Else
            GoToResolutionLines()
        End If
    End Sub

    Private Sub GoToResolutionLines()
        'GOTO RESOLUTION LINES
        Dim row As DataRow = GetSelectedProblemRow()
        If row Is Nothing Then Exit Sub

        ' A row with eight or fewer columns, or with a null column 8, has no target file to open.
        ' Column 8 is passed as the path and column 9 as the id.
        If row.ItemArray.Length <= 8 Then Exit Sub
        If IsDBNull(row(8)) = True Then Exit Sub

        Dim csFileName As String = row(8)
        Dim fileId As Integer = row(9)
        LoadCodeFiles(csFileName, fileId)
        Dim startLine As Integer = row(5)
        GoToEditorLine(GetSourceEditor(), startLine - 1)
        HighlightSourceLine(startLine)
    End Sub

    Private Sub GoToEditorLine(ByVal editor As SyntaxEditor, ByVal lineIndex As Integer)

        Try
            If lineIndex < 0 Then Exit Sub
            ' The second argument is half of the view's visible line count. A negative index is
            ' ignored, and any exception here is swallowed without reaching HandleException.
            editor.Views(0).GoToLine(lineIndex, editor.Views(0).VisibleDisplayLineCount / 2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Problems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles WarningListView.SelectedIndexChanged
        ShowProblemDetails()
    End Sub

    Private Sub ShowProblemDetails()
        Dim row As DataRow = GetSelectedProblemRow()
        If row Is Nothing Then Exit Sub

        ' Details come from fixed columns: 7 is the starting-line text, 3 the title suffix, 2 the
        ' type used for the image, and 5 and 6 the line number and its text.
        txtCodeStartingLine.Text = IIf(IsDBNull(row(7)), String.Empty, row(7))
        txtCodeStartingLine.Visible = True
        GetHelpLinkLabel().Visible = True
        lbl40.Visible = True
        GetTitleLabel().Text = StringResources.GetString(730035800) & row(3)
        GetTitleLabel().ImageIndex = GetProblemImageIndex(row(2))
        GetTitleLabel().Visible = True

        Dim lineNumber As Integer = row(5)
        Dim lineText As String = IIf(IsDBNull(row(6)), String.Empty, row(6))
        If lineNumber <> 0 Then
            lbl54.Visible = True
            txtCodeText.Text = lineText
            txtCodeText.Document.Lines(0).CustomLineNumber = CStr(lineNumber)
            txtCodeText.LineNumberMarginVisible = True
            txtCodeText.Visible = True
            lbl40.Visible = True
            lbl46.Visible = True
        Else
            lbl54.Visible = False
            txtCodeText.Visible = False
            lbl40.Visible = False
            lbl46.Visible = False
        End If
        GetHelpLinkLabel().Visible = True
        UpdateDetailsPanel()
    End Sub


#End Region

End Class
