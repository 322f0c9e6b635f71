' Takes VB source into one syntax editor (from a file, the clipboard, a file drop or typing), runs
' the converter process and shows the C# result in a second editor. DoConversion stores the VB
' text and the chosen target version in ApplicationSettings and saves them, then starts the
' process with this window's handle. It pumps messages until the process exits, then reads the C#
' text back from the CsScriptText setting and reports the line count and elapsed seconds.
' m_blnVbClick tracks whether the VB editor holds real content, so that the first click clears
' only the initial text. On load, the version list and the script type are filled from framework
' flags and persisted settings.
Imports ActiproSoftware.SyntaxEditor

Public Class frmSnippetConverter

#Region "Member variables"

    Private m_strFileWithPath As String
    Private m_oVirtualOpt As CheckEventType
    Private m_strDefaultVbText As String
    Private m_strDefaultCsText As String
    ''' <summary>
    ''' Set to True by open, paste, file drop or the first click in the VB editor; seVb_Click clears
    ''' the editor only while this is still False, so loaded text is never wiped by a later click.
    ''' </summary>
    Private m_blnVbClick As Boolean = False

#End Region

#Region "Constructor "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Form and Buttons Events "

    Private Sub ConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertMenu.Click
        DoConversion()
    End Sub

    Private Sub frmSnippetConverter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''show the ASPX check or enable it depending on the condition
        Call ApplicationSettings.AccessSetting(ConverterSetting.ScriptIsAspNet, False, ApplicationSettings.ScriptIsAspNet)
        ' The persisted ScriptIsAspNet setting is read first, so the script type box reflects the
        ' last saved choice.
        If ApplicationSettings.ScriptIsAspNet = True Then
            ScriptTypeBox.Text = "ASPX script"
        Else
            ScriptTypeBox.Text = "VB Script"
        End If

        DebugButton.Visible = False
        ' Fills the version combo from the installed framework flags and the saved target version.
        SetVersionList()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertButton.Click
        DoConversion()
    End Sub

    ''' <summary>
    ''' gets the VB script file
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileItem.Click

        Try

            Dim dlg As New OpenFileDialog()
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Guards against an empty file name even after OK, returning with both the editor
                ' and the flag unchanged.
                Dim strFile As String = dlg.FileName
                ' if nothing is selected then return
                If strFile = String.Empty Then Return
                Dim script As String = ModCommon.ReadFileToString(strFile)
                VbEditor.Text = script
                Me.m_blnVbClick = True

                ' select the script type combo 
                ' according to the extension
                If strFile.ToUpper() Like "*.VB" Then
                    ' The extension test is case-insensitive because the name is upper-cased
                    ' before Like "*.VB"; any other extension, such as .aspx or .txt, selects ASPX
                    ' script.
                    ScriptTypeBox.Text = "VB Script"
                Else
                    ScriptTypeBox.Text = "ASPX script"
                End If

            End If

        Catch ex As Exception
            Call HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Get data from the clipboard
    ''' </summary>
    Private Sub ClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteItem.Click
        Try
            VbEditor.Text = My.Computer.Clipboard.GetText()
            ' Marking the flag keeps the next click in the VB editor from clearing the pasted
            ' text.
            Me.m_blnVbClick = True
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyItem.Click
        Try
            ' Copies the converted C# text, not the VB source.
            My.Computer.Clipboard.SetText(CSharpEditor.Text)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Private Sub SaveToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveItem.Click
        Try
            Dim dlg As New SaveFileDialog
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Writes the C# editor contents to the chosen file.
                ModCommon.WriteStringToFile(dlg.FileName, CSharpEditor.Text)
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Do conversion here
    ''' </summary>
    Private Sub DoConversion()

        Dim strElapsedTime As String
        Dim oProc As System.Diagnostics.Process
        Dim retOpt As ProblemTypes
        Dim oProcessRes As ArrayList
        Dim dtStart As Date
        Dim oTimeSpend As TimeSpan
        Dim versionTarget As VisualStudioVersionEnum
        Try

            ' In release builds a VB document with more lines than ModCommon.TrialLines is
            ' refused here, before the wait cursor, the timer or any setting is touched.
            If ModCommon.IsTrialVersion = True AndAlso VbEditor.Document.Lines.Count > ModCommon.TrialLines Then
                ShowTooManyLines()
                Return
            End If

            modVbtocs.MouseBusy()

            dtStart = Now

            ' set the VBScript with all  the comments restored
            ApplicationSettings.VbScriptText = VbEditor.Text

            ' set the version
            versionTarget = VisualStudioVersionEnum.Undetermined

            ' Maps the combo text to the enum; text that maps to Undetermined stops the conversion
            ' before any setting is saved or the process is started.
            versionTarget = ModCommon.VisualStudioVersionFromString(VersionBox.Text)
            If versionTarget <> VisualStudioVersionEnum.Undetermined Then

                ApplicationSettings.TargetVersion = VersionBox.Text.Trim()

            Else

                MsgBox("Please select compiler version for conversion", _
                       MsgBoxStyle.Critical, _
                       "")
                Return

            End If

            ' Settings are saved before the process starts, so the stored VB text and target
            ' version are persisted first.
            ApplicationSettings.SaveSettings()
            ''
            ' Do the conversion here and call 
            ' neccessary classes to get the 
            ' elapsed time '''''
            oProcessRes = New ArrayList()
            ' Passes this form's window handle as a 32-bit integer, together with the target
            ' version and the "S" argument.
            oProc = modVbtocs.StartConverterProcess(oProcessRes, Me.Handle.ToInt32, versionTarget, "S", retOpt)

            ''
            'wait for the process to exit; the window keeps answering the converter's messages meanwhile
            Do Until oProc.WaitForExit(100) : Application.DoEvents() : Loop

            ' The C# output is read from the CsScriptText setting, with an empty default, only
            ' after the process has exited.
            ApplicationSettings.AccessSetting(ConverterSetting.CsScriptText, String.Empty, ApplicationSettings.CsScriptText)
            CSharpEditor.Document.Text = ApplicationSettings.CsScriptText.Trim()
            oTimeSpend = Now.Subtract(dtStart)
            ' Lines are counted by splitting on carriage returns: "a" CRLF "b" CRLF "c" gives 3, a
            ' trailing CRLF adds one more, and text with only line feeds counts as 1. TotalSeconds
            ' keeps fractions, e.g. 1.25.
            strElapsedTime = String.Format("Lines: {0} - Time: {1} seconds", _
                                            VbEditor.Text.Split(Chr(13)).Length, _
                                            oTimeSpend.TotalSeconds)

            ShowBlankStatus(strElapsedTime)
            modVbtocs.MouseNormal()

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub SetVersionList()

        ' Each framework flag adds one item. strPref ends as the last of VS2003 to VS2010 that is
        ' present, and becomes VS2012 only when none of those is. For example, with DotNet20 and
        ' DotNet45 set, the items are VS2005 and VS2012 and the preference is VS2005.
        VersionBox.Items.Clear()

        Dim strPref As String = String.Empty

        If ModCommon.DotNet11 = True Then
            VersionBox.Items.Add("VS2003")
            strPref = "VS2003"
        End If

        If ModCommon.DotNet20 = True Then
            VersionBox.Items.Add("VS2005")
            strPref = "VS2005"
        End If
        If ModCommon.DotNet35 = True Then
            VersionBox.Items.Add("VS2008")
            strPref = "VS2008"
        End If
        If ModCommon.DotNet40 = True Then
            VersionBox.Items.Add("VS2010")
            strPref = "VS2010"
        End If

        If ModCommon.DotNet45 = True Then
            VersionBox.Items.Add("VS2012")
            If strPref = String.Empty Then
                strPref = "VS2012"
            End If
        End If

        ' A non-empty saved target version overrides the detected preference, and it is applied as
        ' text even if the list does not contain it.
        If ApplicationSettings.TargetVersion <> String.Empty Then
            strPref = ApplicationSettings.TargetVersion
        End If

        VersionBox.Text = strPref

    End Sub

    ''' <summary>
    ''' Tests the newest framework first, so the highest available flag wins; it returns
    ''' Undetermined when no flag is set.
    ''' </summary>
    Private Function DetectCompilerVersion() As VisualStudioVersionEnum
        If ModCommon.DotNet451 Then
            Return VisualStudioVersionEnum.VS2013
        ElseIf ModCommon.DotNet45 Then
            Return VisualStudioVersionEnum.VS2012
        ElseIf ModCommon.DotNet40 Then
            Return VisualStudioVersionEnum.VS2010
        ElseIf ModCommon.DotNet35 Then
            Return VisualStudioVersionEnum.VS2008
        ElseIf ModCommon.DotNet20 Then
            Return VisualStudioVersionEnum.VS2005
        ElseIf ModCommon.DotNet11 Then
            Return VisualStudioVersionEnum.VS2003
        End If
        Return VisualStudioVersionEnum.Undetermined
    End Function


    Private Sub ShowBlankStatus(ByVal txt As String)
        StatusLabel.Text = txt
    End Sub

    ''' <summary>
    ''' The message shows the current value of ModCommon.TrialLines as the line threshold.
    ''' </summary>
    Private Sub ShowTooManyLines()

        ' Sets the status text and restores the normal cursor before showing the modal message,
        ' which includes the current threshold value.
        Try

            Dim strTooManyLines As String = "You have spcified more lines than the threshold." & _
                                            vbCrLf & _
                                            "The line threshold is set to " & CStr(ModCommon.TrialLines) & _
                                            vbCrLf & _
                                            "You can change the threshold from the options menu from the toolbar." & _
                                            vbCrLf & _
                                            "Note that changing the number of lines will make the application slow to response."

            ShowBlankStatus("Too many lines")
            modVbtocs.MouseNormal()
            MsgBox(strTooManyLines, MsgBoxStyle.Information, "Too many lines")

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub
#End Region


    Private Sub ConversionOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConversionOptionsButton.Click
        ' Opens the conversion options.
        modVbtocs.ChangeConversionOptions()
    End Sub


#Region " Compile and execute buttons event "

    Private Sub cboScriptType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScriptTypeBox.SelectedIndexChanged

        Try

            ' Only the exact text "VB Script" counts as VB; any other text sets the ASP.NET flag.
            If ScriptTypeBox.Text = "VB Script" Then
                ApplicationSettings.ScriptIsAspNet = False
            Else
                ApplicationSettings.ScriptIsAspNet = True
            End If

            ''persist it
            ApplicationSettings.AccessSetting(ConverterSetting.ScriptIsAspNet, CStr(ApplicationSettings.ScriptIsAspNet))

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugButton.Click
        ' Runs a debug conversion with -1, an empty string and the version parsed from the combo;
        ' the button is hidden on load.
        modVbtocs.DebugConversion(-1, String.Empty, ModCommon.VisualStudioVersionFromString(VersionBox.Text))
    End Sub

#End Region

#Region "VB Text edit box drag drop event "
    '' drop sink
    Private Sub seVb_PasteDragDrop(ByVal sender As Object, ByVal e As ActiproSoftware.SyntaxEditor.PasteDragDropEventArgs) Handles VbEditor.PasteDragDrop
        Try

            ' For a drag inside the VB editor, the text carried by the event is emptied.
            If e.Source = PasteDragDropSource.Drop Then
                e.DragEventArgs.Effect = DragDropEffects.All
                e.Text = ""
            ElseIf e.Source = PasteDragDropSource.ExternalDrop Then
                e.DragEventArgs.Effect = DragDropEffects.Copy
                CSharpEditor.Text = String.Empty
                If e.DataObject.GetDataPresent(DataFormats.FileDrop) Then
                    Dim MyFiles() As String
                    ' Assign the files to an array.   
                    MyFiles = CType(e.DataObject.GetData(DataFormats.FileDrop), String())
                    VbEditor.Text = ModCommon.ReadFileToString(MyFiles(0))
                    Me.m_blnVbClick = True

                End If
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Private Sub seVb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbEditor.Click
        Try

            ' The first click clears the initial text and rebuilds the font from family and size
            ' alone, which gives a regular style; exceptions here are caught and ignored.
            If Me.m_blnVbClick = False Then
                Me.m_blnVbClick = True
                VbEditor.Text = String.Empty
                VbEditor.Font = New System.Drawing.Font(Me.VbEditor.Font.FontFamily.Name, Me.VbEditor.Font.Size)
            End If
        Catch ex As Exception
        End Try

    End Sub


#End Region

End Class
