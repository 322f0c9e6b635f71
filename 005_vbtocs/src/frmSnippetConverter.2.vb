' Converts a Visual Basic snippet that is typed, pasted, dropped or opened from a file in the seVb
' editor, and shows the converted text in seCSharp. The load handler restores the script-type
' choice and fills cboVersion. fConvertDR then places the source text and the chosen version in
' AppState fields, starts a process through ErrorLogger.StartTranslation and waits for it. It
' reads the result back from a stored setting. Because data passes through shared AppState fields
' rather than parameters, those fields must be set before RefreshSettings and StartTranslation
' run. mIsPaste records whether the editor already holds user text, so a click does not wipe it.
Imports ActiproSoftware.SyntaxEditor

Public Class frmSnippetConverter

    Private mInputCodeFileName As String

    Dim mSControl As VisualStudioVersions.ConversionEvent
    Dim mInputCodeText As String
    Dim mOutputCode As String
    ''' <summary>
    ''' Starts False while the editor still shows its initial content. It becomes True once text is
    ''' loaded or the editor is first clicked, and after that clicks leave the text alone.
    ''' </summary>
    Dim mIsPaste As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Reads the stored ScriptIsAspNet flag into AppState.TraceEnabled, defaulting to False, and
    ''' mirrors it in cboScriptType as "ASP.NET" or "VS2003".
    ''' </summary>
    Private Sub frmSnippetConverter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set up VB to CS default conversion options
        AppState.GetStoredSetting(ConverterSetting.ScriptIsAspNet, False, AppState.TraceEnabled)
        If AppState.TraceEnabled Then
            Me.cboScriptType.Text = "ASP.NET"
        Else
            Me.cboScriptType.Text = "VS2003"
        End If

        Me.btnDebug.Visible = False
        ' Runs after the script type is set, so that cboVersion is filled before the user can
        ' convert.
        SetConversionParams()

    End Sub

    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
        Try

            Dim fileDialog As New OpenFileDialog

            If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim txt As String = fileDialog.FileName

                ' A dialog that returns OK with no file name leaves the editors untouched.
                If txt = String.Empty Then
                    Exit Sub
                End If

                Dim strText As String = VisualStudioVersions.OpenFileReader(txt)


                Me.seVb.Text = strText
                ' Marks the editor as holding real text, so the next click in seVb does not clear
                ' what was just loaded.
                Me.mIsPaste = True

                ' Matching against the upper-cased name makes the test ignore case: "Form1.vb"
                ' becomes "FORM1.VB" and selects VS2003, while "Default.aspx" selects ASP.NET.
                If (txt.ToUpper Like "*.VB") Then
                    Me.cboScriptType.Text = "VS2003"
                Else
                    Me.cboScriptType.Text = "ASP.NET"
                End If

            End If

        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try
    End Sub

    Private Sub PasteFromClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipboardToolStripMenuItem.Click
        Try
            Me.seVb.Text = My.Computer.Clipboard.GetText
            Me.mIsPaste = True
        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Try
            My.Computer.Clipboard.SetText(Me.seCSharp.Text)
        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try

    End Sub

    Private Sub CopyAllTextToClipboardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToFileToolStripMenuItem.Click
        Try
            Dim f As New SaveFileDialog
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                VisualStudioVersions.OpenFilewrite(f.FileName, Me.seCSharp.Text)
            End If
        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try

    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        fConvertDR()
    End Sub

    Private Sub fConvertDR()
        Dim mText As String


        Try


            ' Trial limit check, done before anything is counted or changed. With a limit of 50
            ' and a snippet of 51 lines, the message is shown and conversion stops; 50 lines pass.
            If VisualStudioVersions.EnableConversionControl = True AndAlso Me.seVb.Document.Lines.Count > VisualStudioVersions.TrialVerMaxLinesOfCode Then
                DisplayMessageInVS2005ConversionWindow()
                Exit Sub
            End If


            ' Counted only after the limit check, so a rejected snippet never increments the
            ' conversion count.
            ErrorLogger.IncrementConversions()

            Dim mStartTime As Date = Now

            'Get the original text
            AppState.Theme = Me.seVb.Text


            'Set the Target VS version for the conversion
            Dim mNewVsVer As VisualStudioVersions.VisualStudioVersionEnum = VisualStudioVersions.VisualStudioVersionEnum.Undetermined
            ' Maps the combo text to the enum. Text that maps to Undetermined aborts before any
            ' setting is touched.
            mNewVsVer = VisualStudioVersions.GetVisualStudioVersionByText(Me.cboVersion.Text)

            If mNewVsVer <> VisualStudioVersions.VisualStudioVersionEnum.Undetermined Then
                ' Saved in AppState.StartupPath, which SetConversionParams later uses as the
                ' default entry in cboVersion.
                AppState.StartupPath = Me.cboVersion.Text.Trim
            Else
                MsgBox("The conversion cannot import more than the allowed lines of code at time. Plese try to convert a smaller section of code.", MsgBoxStyle.Critical, "Trial Version")
                Exit Sub
            End If


            'refresh other conversion settings
            AppState.RefreshSettings()

            'execute convert
            Dim outArr As New ArrayList

            Dim mConversionContext As VisualStudioVersions.ConversionContext

            ' The form handle is passed as an Int32 together with the target version. WaitForExit
            ' blocks the UI thread until the process ends, so the stored output read next is
            ' already complete.
            Dim p As Process = ErrorLogger.StartTranslation(outArr, Me.Handle.ToInt32, mNewVsVer, "Snippet Converting", mConversionContext)
            p.WaitForExit()

            ' The converted text comes back through the CsScriptText stored setting, defaulting to
            ' empty. It is trimmed before it is shown.
            AppState.GetStoredSetting(ConverterSetting.CsScriptText, String.Empty, AppState.Language)
            Me.seCSharp.Document.Text = AppState.Language.Trim

            Dim mConvertElapsedTime = Now.Subtract(mStartTime)

            ' Lines are counted by splitting on carriage returns. For example, "a" & vbCrLf & "b"
            ' gives 2, text with no Cr gives 1, and a trailing Cr adds one empty part.
            mText = String.Format("Converted: {0} Lines of code on {1} seconds. Done!", Me.seVb.Text.Split(ControlChars.Cr).Length, mConvertElapsedTime.TotalSeconds)

            UpdateStatusBar(mText)

            ErrorLogger.[End]()

        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the menu item run the same conversion as btnConvert.
    ''' </summary>
    Private Sub fConvertDR(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertToolStripMenuItem.Click

        fConvertDR()

    End Sub


    ''' <summary>
    ''' Adds the enabled versions in ascending order. Each of VS2003 to VS2010 overwrites the
    ''' default, so the newest of those wins, and VS2012 becomes the default only when none of them
    ''' is enabled. With VS2005 and VS2012 enabled, the items are VS2005 and VS2012 and the default
    ''' is VS2005. A non-empty AppState.StartupPath, the last version converted to, overrides that
    ''' choice.
    ''' </summary>
    Private Sub SetConversionParams()
        Me.cboVersion.Items.Clear()

        Dim mDefaultOutputFormat As String = String.Empty

        If VisualStudioVersions.Vs2003 Then
            Me.cboVersion.Items.Add("VS2003")
            mDefaultOutputFormat = "VS2003"
        End If

        If VisualStudioVersions.Vs2005 Then
            Me.cboVersion.Items.Add("VS2005")
            mDefaultOutputFormat = "VS2005"
        End If

        If VisualStudioVersions.Vs2008 Then
            Me.cboVersion.Items.Add("VS2008")
            mDefaultOutputFormat = "VS2008"
        End If

        If VisualStudioVersions.Vs2010 Then
            Me.cboVersion.Items.Add("VS2010")
            mDefaultOutputFormat = "VS2010"
        End If

        If VisualStudioVersions.Vs2012 Then
            Me.cboVersion.Items.Add("VS2012")
            If mDefaultOutputFormat = String.Empty Then
                mDefaultOutputFormat = "VS2012"
            End If

        End If

        If AppState.StartupPath <> String.Empty Then
            mDefaultOutputFormat = AppState.StartupPath
        End If

        Me.cboVersion.Text = mDefaultOutputFormat

    End Sub

    ''' <summary>
    ''' Checks from newest to oldest and returns the first enabled version, so with VS2008 and
    ''' VS2013 enabled it gives VS2013. It returns Undetermined when none is enabled.
    ''' </summary>
    Private Function GetHighestVisualStudioVersion() As VisualStudioVersions.VisualStudioVersionEnum
        If VisualStudioVersions.Vs2013 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2013
        If VisualStudioVersions.Vs2012 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2012
        If VisualStudioVersions.Vs2010 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2010
        If VisualStudioVersions.Vs2008 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2008
        If VisualStudioVersions.Vs2005 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2005
        If VisualStudioVersions.Vs2003 Then Return VisualStudioVersions.VisualStudioVersionEnum.VS2003
        Return VisualStudioVersions.VisualStudioVersionEnum.Undetermined
    End Function

    Private Sub UpdateStatusBar(ByVal sText As String)
        Me.ToolStripStatusLabel1.Text = sText
    End Sub


    ''' <summary>
    ''' Builds the message from TrialVerMaxLinesOfCode and marks the status bar before the modal box
    ''' blocks.
    ''' </summary>
    Private Sub DisplayMessageInVS2005ConversionWindow()
        Try
            Dim mMessage As String = "The conversion cannot import more than " & VisualStudioVersions.TrialVerMaxLinesOfCode & " lines of code at time.Please try to convert a smaller section of code."
            UpdateStatusBar("Trial Version")
            ErrorLogger.[End]()
            MsgBox(mMessage, MsgBoxStyle.Information, "Trial Version")
        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try

    End Sub

    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebug.Click
        ErrorLogger.ExecuteDebug(-1, String.Empty, VisualStudioVersions.GetVisualStudioVersionByText(Me.cboVersion.Text))
    End Sub

    ''' <summary>
    ''' Only the exact text "VS2003" clears TraceEnabled; every other script type sets it. The value
    ''' is saved as "True" or "False" under ScriptIsAspNet, and the load handler reads it back on
    ''' the next start.
    ''' </summary>
    Private Sub cboVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboScriptType.SelectedIndexChanged
        Try

            If cboScriptType.Text = "VS2003" Then
                AppState.TraceEnabled = False
            Else
                AppState.TraceEnabled = True
            End If
            AppState.SetStoredSetting(ConverterSetting.ScriptIsAspNet, CStr(AppState.TraceEnabled))


        Catch ex As Exception
            ErrorLogger.Exception(ex)
        End Try
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConversionOptions.Click
        ErrorLogger.OpenExceptionLogFile()
    End Sub

    Private Sub seVb_PasteDragDrop(ByVal sender As Object, ByVal e As PasteDragDropEventArgs) Handles seVb.PasteDragDrop
        Try

            Select Case e.Source
                ' On a paste, e.Text is replaced with RegularExpressionPasteCodeTag, so that value
                ' is inserted instead of the clipboard text.
                Case PasteDragDropSource.Paste
                    If e.DragEventArgs IsNot Nothing Then
                        e.DragEventArgs.Effect = DragDropEffects.All
                    End If

                    Dim txt As String = VisualStudioVersions.RegularExpressionPasteCodeTag

                    e.Text = txt

                ' A file drop clears the previous output and loads only the first dropped file
                ' into seVb. Dropped data that carries no file list changes nothing in seVb.
                Case PasteDragDropSource.DragDrop
                    e.DragEventArgs.Effect = DragDropEffects.Copy
                    Me.seCSharp.Text = String.Empty

                    'data object 
                    ' Determine if the source contains a file string collection (the array will contain the files that were dragged into the editor).
                    If (e.DataObject.GetDataPresent(DataFormats.FileDrop)) Then

                        ' Retrieve the file string collection from the source.
                        Dim files() As String = CType(e.DataObject.GetData(DataFormats.FileDrop), String())

                        Dim fileContents = VisualStudioVersions.OpenFileReader(files(0))
                        Me.seVb.Text = fileContents
                        Me.mIsPaste = True

                    End If

            End Select


        Catch ex As Exception
            ErrorLogger.Exception(ex)

        End Try
    End Sub

    ''' <summary>
    ''' The first click while mIsPaste is False clears the initial content and rebuilds the font
    ''' from its family name and size alone, which drops any style such as bold. The flag is then
    ''' set, so this happens once.
    ''' </summary>
    Private Sub seVb_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seVb.Click
        Try

            If mIsPaste = False Then
                mIsPaste = True
                Me.seVb.Text = String.Empty
                Me.seVb.Font = New Drawing.Font(Me.seVb.Font.FontFamily.Name, Me.seVb.Font.Size)
            End If


        Catch ex As Exception

        End Try
    End Sub
End Class
