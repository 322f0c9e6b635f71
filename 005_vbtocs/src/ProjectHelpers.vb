' Shared helpers for a Windows Forms project-conversion tool: cursor switching, the
' open-and-convert flow, launching external processes, walking control and tree hierarchies, and
' moving per-project data between work-directory files and the project store. OpenProjectFile
' picks a project file and checks the framework with IsVersionAvailable, then passes the file to
' StartConversion, which checks the project's stored status before opening the status form.
' StartConverterProcess builds the converter path and records a problem for each ID through
' DB_InsertProblem when the required framework is missing. Otherwise it starts the converter
' hidden, with the command and IDs as arguments. Most methods send exceptions to ShowError, which
' resets the cursor first, while several others swallow them silently.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Reflection

Public Module ProjectHelpers

    ''' <summary>
    ''' These public fields are never read or written by any method in this module.
    ''' </summary>
    Public RowCache As Hashtable
    Public PendingItems As Queue(Of CommandItem)
    Public SampleSource As CodeSamples
    Public LockHandle As Object

    ''' <summary>
    ''' lParam is declared ByRef, so the native call receives a pointer to the integer rather than
    ''' its value.
    ''' </summary>
    Public Declare Function SendMessageA _
                          Lib "user32" _
                          (ByVal hwnd As IntPtr, _
                           ByVal wMsg As Integer, _
                           ByVal wParam As Integer, _
                           ByRef lParam As Integer) As Boolean

    Public BackgroundColor As Color = Color.GhostWhite
    Public SuppressPrompts As Boolean = False

    ''' <summary>
    ''' Result of CheckFileFormat: ContainsData when the marker text is found, FileIsNotTable when
    ''' the file exists without it, and CorrectlyEmpty when the file is missing or could not be
    ''' read.
    ''' </summary>
    Public Enum FileCheckResult
        ContainsData = 0
        FileIsNotTable = 1
        CorrectlyEmpty = 2
    End Enum

#Region "Cursor"

    ''' <summary>
    ''' Application.DoEvents pumps pending messages so the new cursor shows before the caller's work
    ''' continues; any failure is ignored.
    ''' </summary>
    Public Sub ShowWaitCursor()
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowDefaultCursor()
        Try
            Windows.Forms.Cursor.Current = Cursors.Default
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowHandCursor()
        Try

            Windows.Forms.Cursor.Current = Cursors.Hand
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

#End Region


    Public Sub ExitApplication()
        Try
            Application.Exit()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The ShowDialog result is not checked, so a cancelled dialog is detected only by the empty
    ''' FileName on the next step.
    ''' </summary>
    Public Sub OpenProjectFile()
        Try
            Dim openDlg As New OpenFileDialog

            openDlg.CheckFileExists = True
            openDlg.Title = KeyWordAbstract.COMBOSTR_SELECT_PROJECT_TO_CONVERT
            openDlg.AddExtension = True
            openDlg.Filter = ComboPROJ_FILTER
            openDlg.DefaultExt = ComboPROJ
            openDlg.Multiselect = False

            openDlg.ShowDialog()

            If openDlg.FileName = String.Empty Then Return

            Dim version As VsToolHelpers.VisualStudioVersionEnum
            version = VsToolHelpers.DetectVersionFromProject(openDlg.FileName)
            ' When the detected version's framework is missing, the user gets a chance to resolve
            ' it; the registry is then reloaded and checked again, and a second failure aborts
            ' silently.
            If IsVersionAvailable(version) = False Then
                Dim version_select As New VersionSelectionForm(version, openDlg.FileName)
                version_select.ShowDialog()
                VsToolHelpers.LoadNetFrameworkRegistry()
                If IsVersionAvailable(version) = False Then
                    Return
                End If
            End If

            ' IsCancelled is read from the form class rather than the instance, so the options
            ' form has to set it before closing.
            If AppSettings.RegConvertOptions = True Then
                Dim optconvert As New frmConvertProjectOptions()
                optconvert.ProjectFileName = openDlg.FileName
                optconvert.ShowDialog()
                If frmConvertProjectOptions.IsCancelled = True Then
                    Return
                Else
                    StartConversion(openDlg.FileName)

                End If
            Else
                StartConversion(openDlg.FileName)

            End If


        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Undetermined and unlisted versions return True, so a detection failure never blocks
    ''' conversion. Each known version maps to one framework flag, and VS2013 accepts either of two.
    ''' A known version whose flag is unset falls through to False, e.g. VS2012 with HasDotNet40Full
    ''' False.
    ''' </summary>
    Public Function IsVersionAvailable(ByVal version As VsToolHelpers.VisualStudioVersionEnum) As Boolean
        Select Case version
            Case VsToolHelpers.VisualStudioVersionEnum.Undetermined
                DoNothing()
                Return True
            Case VsToolHelpers.VisualStudioVersionEnum.VS2003
                If VsToolHelpers.HasDotNet11 Then
                    Return True
                End If
            Case VsToolHelpers.VisualStudioVersionEnum.VS2005
                If VsToolHelpers.HasDotNet20 Then
                    Return True
                End If
            Case VsToolHelpers.VisualStudioVersionEnum.VS2008
                If VsToolHelpers.HasDotNet35 Then
                    Return True
                End If
            Case VsToolHelpers.VisualStudioVersionEnum.VS2010
                If VsToolHelpers.HasDotNet40 Then
                    Return True
                End If
            Case VsToolHelpers.VisualStudioVersionEnum.VS2012
                If VsToolHelpers.HasDotNet40Full Then
                    Return True
                End If
            Case VsToolHelpers.VisualStudioVersionEnum.VS2013
                If VsToolHelpers.HasDotNet40Full OrElse VsToolHelpers.HasDotNet451 Then
                    Return True
                End If

            Case Else
                DoNothing()
                Return True
        End Select

        Return False


    End Function

    ''' <summary>
    ''' The form is shown modeless and the wait cursor set here is not reset on the success path.
    ''' </summary>
    Public Sub ShowOptions()
        Try
            ShowWaitCursor()

            Dim frmOptions As New frmOptions

            frmOptions.Show()
            Return
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' InsertOrFindProject returns the existing ID for a known file or a new one, so the status
    ''' lookup below always has a row to read for that ID.
    ''' </summary>
    Public Sub StartConversion(ByVal projectfilename As String)
        Try
            ShowWaitCursor()
            Dim id As Integer = InsertOrFindProject(projectfilename)
            If AppSettings.RegConvertAgain = True Then
                Dim sql As String = "select Status_Key,Project_Directory,File_Name from Project where ID=" & id
                Dim r As DataRow = ExecSqlReturnFirstRow(sql)
                Dim status As Integer = r(0)
                Dim pdirr As String = r(1)
                Dim fname As String = r(2)
                ' Only statuses 3 and 4 ask the user; the path is formed by plain concatenation,
                ' so the file check matches only when Project_Directory already ends with a
                ' separator.
                If status = 3 OrElse status = 4 Then
                    If File.Exists(pdirr & fname) Then
                        Dim f As New frmAlreadyConverted
                        f.ShowDialog()
                        Select Case frmAlreadyConverted.Action
                            ' ConvertAgain has no body, so it falls out of the Select and
                            ' continues to the status form below.
                            Case ActionList.ConvertAgain
                            Case ActionList.DontConvert
                                ShowDefaultCursor()
                                Return
                            Case ActionList.ShowPrevious
                                ' Previous results are opened with an Undetermined version and the
                                ' Notes view.
                                Dim frmProjectConversionResults As New frmProjectConversionResults(id, VsToolHelpers.VisualStudioVersionEnum.Undetermined, InitialView.Notes)
                                frmProjectConversionResults.Show()
                                ShowDefaultCursor()
                                Return
                        End Select
                    End If
                End If
            End If

            ' On this path the wait cursor stays on after the status form is shown.
            Dim frmCheckingStatus As New frmCheckingStatus(id, projectfilename)
            frmCheckingStatus.Show()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Errors here go straight to MsgBox instead of ShowError, so the cursor is not reset.
    ''' </summary>
    Public Sub ShowProjectGroupDialog()
        Try
            Dim frmOpenOrCreateProjectGroup As New frmOpenOrCreateProjectGroup()
            frmOpenOrCreateProjectGroup.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Public Sub ShowRegistrationDialog()
        Try
            Dim frmEnterRegistrationCode1 As New frmEnterRegistrationCode
            frmEnterRegistrationCode1.ShowDialog()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Process.Start opens the target through the shell association; any failure is ignored, as it
    ''' is in OpenTargetQuietly.
    ''' </summary>
    Public Sub OpenTarget(ByVal URL As String)
        Try
            Process.Start(URL)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub OpenHelpPage()
        OpenTarget("http://www.talmetor.com/pf_quest.aspx")
    End Sub

    Public Sub OpenWebsite()
        OpenTarget("http://www.talmetor.com/pf_help.html")
    End Sub

    Public Sub OpenTargetQuietly(ByVal path As String)
        Try
            Process.Start(path)
        Catch ex As Exception
        End Try
    End Sub

#Region "Recursing all controls in a form"
    ''' <summary>
    ''' Depth-first pre-order walk: each child is followed directly by all of its descendants, and
    ''' obj itself is not included.
    ''' </summary>
    Public Function GetAllControls(ByVal obj As Control) As List(Of Control)
        Dim controlslist As New List(Of Control)
        For Each ctrl As Control In obj.Controls
            controlslist.Add(ctrl)
            For Each c As Control In GetAllControls(ctrl)
                controlslist.Add(c)
            Next
        Next
        Return controlslist
    End Function

    ''' <summary>
    ''' TypeOf also matches classes derived from Label, so these are returned as well.
    ''' </summary>
    Public Function GetLabels(ByVal obj As Control) As List(Of Label)
        Dim labelslist As New List(Of Label)
        For Each c As Control In GetAllControls(obj)
            If TypeOf c Is Label Then
                labelslist.Add(CType(c, Label))
            End If
        Next
        Return labelslist
    End Function

    ''' <summary>
    ''' Sums Location.X up the Parent chain. Example: a button at X=10 inside a panel at X=20 on a
    ''' form at X=100 gives 130.
    ''' </summary>
    Public Function GetScreenX(ByVal obj As Control) As Integer
        If obj.Parent Is Nothing Then
            Return obj.Location.X
        End If

        Return obj.Location.X + GetScreenX(obj.Parent)
    End Function
    Public Function GetScreenY(ByVal obj As Control) As Integer
        If obj.Parent Is Nothing Then
            Return obj.Location.Y
        End If

        Return obj.Location.Y + GetScreenY(obj.Parent)
    End Function


    ''' <summary>
    ''' Children are handled before their siblings' keys are checked, and the root obj's own Tag is
    ''' never compared. Tags are compared trimmed and case-insensitively. If several keys match, the
    ''' last one enumerated from the Hashtable wins. A Tag that cannot convert to String throws to
    ''' the caller, since there is no Try here.
    ''' </summary>
    Public Sub ApplyLocalizedText(ByVal obj As Control, ByVal dict As Hashtable)
        For Each ctrl As Control In obj.Controls
            ApplyLocalizedText(ctrl, dict)
            For Each key As String In dict.Keys
                If Not ctrl.Tag Is Nothing AndAlso CType(ctrl.Tag, String).ToUpper.Trim = key.ToUpper.Trim Then
                    ctrl.Text = CType(dict.Item(key), String)
                End If
            Next
        Next
    End Sub

#End Region

#Region "Translations"
    ''' <summary>
    ''' Replaces every occurrence of LeaveEmptyCaptionStr; the overloads below cover item types that
    ''' do not derive from Control.
    ''' </summary>
    Public Sub ReplaceControlPlaceholder(ByVal control As Control)
        control.Text = control.Text.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
    End Sub

    Public Sub ReplaceTextPlaceholder(ByVal control As ToolBarButton)
        control.Text = control.Text.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
    End Sub
    Public Sub ReplaceTextPlaceholder(ByVal control As ColumnHeader)
        control.Text = control.Text.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
    End Sub
    Public Sub ReplaceTextPlaceholder(ByVal control As MenuItem)
        control.Text = control.Text.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
    End Sub
    ''' <summary>
    ''' Both Description and Title are rewritten, and neither may be Nothing.
    ''' </summary>
    Public Sub ReplacePanelPlaceholders(ByVal control As HighlightPanel.HighlightPanel)
        control.Description = control.Description.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
        control.Title = control.Title.Replace(LeaveEmptyCaptionStr, VsToolHelpers.SecondaryKeyName)
    End Sub

#End Region


    ''' <summary>
    ''' Rows from the Version table are keyed by Version_Key; for duplicate keys the first row read
    ''' is kept and later ones are dropped.
    ''' </summary>
    Public Function LoadProjectRowsById() As Hashtable
        Dim hs As New Hashtable
        For Each r As DataRow In ExecSqlReturnDataRows("SELECT * FROM Version")
            Dim id As Integer = r(VersionCols.Version_Key.ToString())
            If Not hs.Contains(id) Then
                hs.Add(id, r)
            End If

        Next

        Return hs
    End Function
    ''' <summary>
    ''' The project path is wrapped in Chr(34) quotes so paths with spaces reach the IDE as one
    ''' argument. When no install path is found, either the not-found form or the file's shell
    ''' association is used, depending on VS_NotFound_Alert.
    ''' </summary>
    Public Sub OpenProjectInVisualStudio(ByVal projectfilename As String, ByVal version As VsToolHelpers.VisualStudioVersionEnum)
        Try
            If version = VsToolHelpers.VisualStudioVersionEnum.Undetermined Then
                version = VsToolHelpers.DetectVersionFromProject(projectfilename)
            End If
            Dim s As String = VsToolHelpers.GetInstallPath(version)
            If s <> String.Empty Then
                Process.Start(s, Chr(34) & projectfilename & Chr(34))
            Else
                If AppSettings.VS_NotFound_Alert = True Then
                    Dim version_select As New frmVisualStudioNotFound
                    version_select.Version = version
                    version_select.ProjectFileName = projectfilename
                    version_select.ShowDialog()
                Else
                    Process.Start(projectfilename)
                End If
            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the ID in settings before launching, so the launched instance can pick it up.
    ''' </summary>
    Public Sub SaveVersionAndLaunch(ByVal ID As Integer, ByVal projectfilename As String, ByVal version As VsToolHelpers.VisualStudioVersionEnum)
        Dim path As String
        Dim param As String = String.Empty
        Dim param2 As String = String.Empty

        SaveSetting(VsToolHelpers.PrimaryKeyName, ComboOPEN_PROJECT_ID, REG_VALUES_NAME, ID)

        ' Split(...)(0) keeps only the text of the assembly location before the first pgString.
        path = Split(Reflection.Assembly.GetExecutingAssembly.Location, pgString)(0)
        ' The loop runs at most twice. An Undetermined version is detected and, if that succeeds,
        ' the Select is re-entered with the concrete version. Example: Undetermined detected as
        ' VS2008 sets VsPath2008 and the 2008 command file on the second pass. If detection stays
        ' Undetermined, param stays empty and nothing is launched.
        Do
            Select Case version
                Case VsToolHelpers.VisualStudioVersionEnum.VS2003
                    param = VsToolHelpers.VsPath2003
                    param2 = path & sCommand_File
                Case VsToolHelpers.VisualStudioVersionEnum.VS2005
                    param = VsToolHelpers.VsPath2005
                    param2 = path & sVB2005Command_File
                Case VsToolHelpers.VisualStudioVersionEnum.VS2008
                    param = VsToolHelpers.VsPath2008
                    param2 = path & sVB2008Command_File
                Case VsToolHelpers.VisualStudioVersionEnum.VS2010
                    param = VsToolHelpers.VsPath2010
                    param2 = path & sVB2010Command_File
                Case VsToolHelpers.VisualStudioVersionEnum.VS2012
                    param = VsToolHelpers.VsPath2012
                    param2 = path & sVB2012Command_File
                ' VS2013 launches its own IDE path but reuses the 2012 command file.
                Case VsToolHelpers.VisualStudioVersionEnum.VS2013
                    param = VsToolHelpers.VsPath2013
                    param2 = path & sVB2012Command_File
                Case VsToolHelpers.VisualStudioVersionEnum.Undetermined
                    version = VsToolHelpers.DetectVersionFromProject(projectfilename)
                    If version <> VsToolHelpers.VisualStudioVersionEnum.Undetermined Then
                        Continue Do
                    End If
            End Select
            Exit Do
        Loop

        If param <> String.Empty Then
            Process.Start(param, Chr(34) & param2 & Chr(34))
        End If
    End Sub

    ''' <summary>
    ''' Wraps the single ID in an ArrayList so both overloads share one launch path.
    ''' </summary>
    Public Function StartConverterProcess(ByVal ID As Integer, ByVal selectedProjectID As Integer, ByVal version As VsToolHelpers.VisualStudioVersionEnum, ByVal command As String, ByRef err As VsToolHelpers.UpgradeIssueKind) As Process
        Dim IDs As New ArrayList
        IDs.Add(ID)
        Return StartConverterProcess(IDs, selectedProjectID, version, command, err)
    End Function

    ''' <summary>
    ''' err is set only when a framework is missing and is otherwise left as the caller passed it.
    ''' Nothing is returned both for a missing framework and for an exception.
    ''' </summary>
    Public Function StartConverterProcess(ByVal IDs As ArrayList, ByVal selectedProjectID As Integer, ByVal version As VsToolHelpers.VisualStudioVersionEnum, ByVal command As String, ByRef err As VsToolHelpers.UpgradeIssueKind) As Process
        Dim path As String
        Dim id As Integer
        Try
            path = GetStartupFolder() & sExecutableName

            ' Versions not listed, including Undetermined, get no suffix and no framework check.
            Select Case version
                Case VsToolHelpers.VisualStudioVersionEnum.VS2003
                    path = path & VS2003Version_file & FoxProVersion_File
                    If VsToolHelpers.HasDotNet11 = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_11_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
                Case VsToolHelpers.VisualStudioVersionEnum.VS2005
                    path = path & VS2005Version_file & FoxProVersion_File
                    If VsToolHelpers.HasDotNet20 = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_20_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
                Case VsToolHelpers.VisualStudioVersionEnum.VS2008
                    path = path & VS2008Version_file & FoxProVersion_File
                    If VsToolHelpers.HasDotNet35 = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_35_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
                Case VsToolHelpers.VisualStudioVersionEnum.VS2010
                    path = path & VS2010Version_file & FoxProVersion_File
                    If VsToolHelpers.HasDotNet40 = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_40_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
                Case VsToolHelpers.VisualStudioVersionEnum.VS2012
                    path = path & VS2012Version_file & FoxProVersion_File
                    If VsToolHelpers.HasDotNet40Full = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_45_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
                Case VsToolHelpers.VisualStudioVersionEnum.VS2013
                    path = path & VS2012Version_file & FoxProVersion_File
                    ' VS2013 fails only when both framework flags are False, matching
                    ' IsVersionAvailable.
                    If VsToolHelpers.HasDotNet40Full = False AndAlso VsToolHelpers.HasDotNet451 = False Then
                        err = VsToolHelpers.UpgradeIssueKind.Net_Framework_45_Not_Found
                        DB_InsertProblem(IDs, err)
                        Return Nothing
                    End If
            End Select

            Dim startInfo As New ProcessStartInfo(path)
            startInfo.CreateNoWindow = True
            startInfo.UseShellExecute = False
            ' Arguments are the command, the selected ID, then each ID, separated by space. For
            ' example, IDs {3, 5} with selected ID 7 produce command, 7, 3, 5 in that order.
            startInfo.Arguments = command & space & selectedProjectID
            If Not IDs Is Nothing Then
                For Each id In IDs
                    startInfo.Arguments &= space & id
                Next
            End If

            StartConverterProcess = Process.Start(startInfo)
        Catch ex As Exception
            ShowError(ex)
            StartConverterProcess = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each project's existing problem codes are cleared first, so the stored problem reflects only
    ''' this launch attempt. A Nothing list records nothing.
    ''' </summary>
    Private Sub DB_InsertProblem(ByVal IDs As ArrayList, ByVal ProblemCode As VsToolHelpers.UpgradeIssueKind)
        If IDs Is Nothing Then
            Return
        End If
        For Each id As Integer In IDs
            ProjectStore.ClearProjectProblemCodes(id)
            InsertProjectProblem(id, ProblemCode, String.Empty)
        Next
    End Sub

    ''' <summary>
    ''' No Space is inserted between selectedID and ComboOPEN_VERSION, so any separator has to come
    ''' from that constant.
    ''' </summary>
    Public Function ComposeCommandText(ByVal selectedID As String, ByVal item As String) As String
        Dim s As String

        s = ComboOPEN_PROJECT_COMMAND
        s &= Space
        s &= ComboOPEN_PROJECT_ID
        s &= Space
        s &= selectedID
        s &= ComboOPEN_VERSION
        s &= Space
        s &= item
        s &= ComboOPEN_PROJECT_COMMAND_CLOSE

        Return s
    End Function

    Public Sub RunShellCommand(ByVal selectedID As String)
        Try
            Dim c As String = ComboOPEN_PROJECT_COMMAND & Space & ComboOPEN_PROJECT_ID & Space & selectedID
            Shell(c, AppWinStyle.NormalFocus)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
#Region "Error boxes"
    ''' <summary>
    ''' The cursor is reset before the message box so it is not shown under a wait cursor; if the
    ''' message box itself fails, the text goes to the console.
    ''' </summary>
    Public Sub ShowError(ByVal ex As Exception)
        Try
            ShowDefaultCursor()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, eTitleStr)
        Catch ex2 As Exception
            Console.WriteLine(ex2.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Hours appear only when nonzero and are padded to two digits; minutes and seconds are always
    ''' two digits. Examples: 1h2m3s gives 01:02:03, 5m9s gives 05:09, and 12h gives 12:00:00. Days
    ''' are dropped, because Hours is only the 0 to 23 component.
    ''' </summary>
    Public Function FormatElapsed(ByVal t As TimeSpan) As String
        Dim s As String = String.Empty
        If t.Hours > 0 AndAlso t.Hours < 10 Then
            s &= "0"
        End If
        If t.Hours > 0 Then
            s &= t.Hours.ToString & ":"
        End If
        If t.Minutes < 10 Then
            s &= "0"
        End If

        s &= t.Minutes.ToString & ":"
        If t.Seconds < 10 Then
            s &= "0"
        End If
        s &= t.Seconds.ToString

        Return s
    End Function

#End Region

#Region "Downloading files from website"
    ''' <summary>
    ''' Any failure returns the lines read so far, possibly none, instead of throwing. The Finally
    ''' block releases the client, stream and reader on the failure path.
    ''' </summary>
    Public Function ReadLinesFromUrl(ByVal fileName As String) As List(Of String)
        Dim results As New List(Of String)
        Dim objClient As Net.WebClient = Nothing
        Dim objStream As IO.Stream = Nothing
        Dim objReader As IO.StreamReader = Nothing
        Try
            objClient = New Net.WebClient
            objStream = objClient.OpenRead(fileName)
            objReader = New IO.StreamReader(objStream)

            Dim s As String = String.Empty

            s = objReader.ReadLine
            While s IsNot Nothing
                results.Add(s)
                s = objReader.ReadLine
            End While

            objReader.Close()
            objClient.Dispose()
            objStream.Close()
            Return results
        Catch ex As Exception
            Return results
        Finally
            If objReader IsNot Nothing Then objReader.Close()
            If objStream IsNot Nothing Then objStream.Close()
            If objClient IsNot Nothing Then objClient.Dispose()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Callers append file names directly, relying on the trailing pgString.
    ''' </summary>
    Public Function GetStartupFolder() As String
        Return System.Windows.Forms.Application.StartupPath & pgString
    End Function
    ''' <summary>
    ''' Example: 4660 (hex 1234) gives left 52 (hex 34) and top 18 (hex 12); the right shift is
    ''' arithmetic, so a negative value gives a negative top.
    ''' </summary>
    Public Sub SplitWord(ByVal value As Integer, ByRef top As Integer, ByRef left As Integer)
        left = value And &HFF
        top = value >> 8
    End Sub
    ''' <summary>
    ''' Same mask as the left part of SplitWord; 300 gives 44.
    ''' </summary>
    Public Function GetLowByte(ByVal value As Integer) As Integer
        Return value And &HFF
    End Function
#Region "Storing and retrieving collection data"
    ''' <summary>
    ''' The ID-named work file is read, run through RunProject, then overwritten with the returned
    ''' integer. SaveFileStatus and ConvertFileToXml write the same file name, so its content
    ''' depends on which of them ran last.
    ''' </summary>
    Public Sub ReprocessProjectFile(ByVal ID As Integer)
        Try
            Dim txtFileName As String = VsToolHelpers.GetWorkDirectory() & ID & Hashtable_Data_ID
            Dim strFileContents As String
            strFileContents = VsToolHelpers.ReadFileText(txtFileName)
            Dim valuesstart As Integer = ProjectStore.RunProject(strFileContents)

            VsToolHelpers.WriteInt(txtFileName, valuesstart)
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Public Sub SaveFileStatus(ByVal ID As Integer, ByVal status As Integer)
        Dim txtFileName As String = VsToolHelpers.GetWorkDirectory() & ID.ToString & Hashtable_Data_ID
        VsToolHelpers.WriteInt(txtFileName, status)
    End Sub

    ''' <summary>
    ''' The file is deleted only after ExecuteSql returns, so a failing statement leaves the file in
    ''' place for another attempt.
    ''' </summary>
    Public Sub ApplyStoredResult(ByVal ID As Integer)
        Try
            Dim txtFileName As String = VsToolHelpers.GetWorkDirectory() & ID & Hashtable_Data_File
            Dim reader As New StreamReader(txtFileName)
            Dim fileContents As String
            fileContents = reader.ReadToEnd()
            reader.Close()

            ProjectStore.ExecuteSql(fileContents)
            File.Delete(txtFileName)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Sub ConvertFileToXml(ByVal ID As Integer)
        Try

            Dim txtFileName As String = VsToolHelpers.GetWorkDirectory() & ID & Hashtable_Data_File

            Dim strFileContents As String
            Dim reader As New StreamReader(txtFileName)

            strFileContents = reader.ReadToEnd()
            reader.Close()
            Dim dt As DataTable = ProjectStore.StringToDatatable(strFileContents)

            ' DataTable.WriteXml needs a table name, so it is set before writing.
            dt.TableName = DataTableString

            'now write the xml to disk
            File.Delete(txtFileName)
            txtFileName = VsToolHelpers.GetWorkDirectory() & ID & Hashtable_Data_ID
            dt.WriteXml(txtFileName)
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' InStr is 1-based and returns 0 when the marker is absent, hence the greater-than-zero test.
    ''' A read error is reported and also mapped to CorrectlyEmpty.
    ''' </summary>
    Public Function CheckFileFormat(ByVal fileName As String) As FileCheckResult
        Try
            If File.Exists(fileName) = False Then
                Return FileCheckResult.CorrectlyEmpty
            End If
            Dim reader As New StreamReader(fileName)
            Dim fileContents As String
            fileContents = reader.ReadToEnd()
            reader.Close()

            If InStr(fileContents, HashtableWorksheets) > 0 Then
                Return FileCheckResult.ContainsData
            End If

            Return FileCheckResult.FileIsNotTable
        Catch ex As Exception
            ShowError(ex)
            Return FileCheckResult.CorrectlyEmpty
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Used only as an explicit no-op in IsVersionAvailable's branches.
    ''' </summary>
    Public Sub DoNothing()
    End Sub

    ''' <summary>
    ''' Sends message 203 with wParam 1 and tabWidth by reference to the text box. Reading Handle
    ''' creates the window handle if needed, and the result is ignored.
    ''' </summary>
    Public Sub SetTextBoxWidth(ByVal textBox As TextBox, ByVal tabWidth As Integer)
        SendMessageA(textBox.Handle, 203, 1, tabWidth)
    End Sub

    ''' <summary>
    ''' Width is fixed at the label width and the height bound is 5000, so the returned height is
    ''' set by wrapping at that width. CInt rounds, e.g. 37.6 gives 38.
    ''' </summary>
    Public Function MeasureLabelHeight(ByVal label As Label) As Integer
        Dim g As Graphics
        Dim layoutArea, textSize As SizeF
        Dim labelText As String = label.Text
        If labelText.Trim = String.Empty Then
            labelText = ""
        End If
        Dim labelFont As Font = label.Font
        layoutArea = New SizeF(label.Width, 5000.0F)
        g = Graphics.FromHwnd(label.Handle)
        textSize = g.MeasureString(labelText, labelFont, layoutArea)
        g.Dispose()
        Return CInt(textSize.Height)
    End Function

    ''' <summary>
    ''' Tries the given path, then two forms rewritten by Replace, and returns String.Empty when
    ''' none exists or the read fails.
    ''' </summary>
    Public Function ReadFileWithFallback(ByVal fileName As String) As String
        Try
            Dim contents As String
            Dim filePath As String = fileName
            If Not File.Exists(filePath) Then
                filePath = Replace(filePath, "", "")
                If Not File.Exists(filePath) Then
                    filePath = Replace(filePath, "", "")
                    If Not File.Exists(filePath) Then
                        Return String.Empty
                    End If
                End If
            End If
            Dim reader As New StreamReader(filePath)
            contents = reader.ReadToEnd()
            reader.Close()
            Return contents
        Catch ex As Exception
            ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' ctrls(0) must be a Control. Numbers in the array set the gap before the next control,
    ''' otherwise the gap is 5. Example: {A, 10, B, C} puts B 10 pixels below A and C 5 pixels below
    ''' B, both at A's Left. Hidden controls are skipped and do not become the reference.
    ''' </summary>
    Public Sub StackControlsVertically(ByVal ctrls As Object())
        If ctrls.Length = 0 Then
            Return
        End If
        Dim previousControl As Control
        Dim valueinttextbox As Integer
        previousControl = ctrls(0)
        For i As Integer = 0 To ctrls.Length - 2

            If TypeOf (ctrls(i + 1)) Is Control Then
                Dim tbox As Control
                tbox = ctrls(i + 1)
                If tbox.Visible = True Then
                    If IsNumeric(ctrls(i)) Then
                        valueinttextbox = ctrls(i)
                    Else
                        valueinttextbox = 5
                    End If
                    tbox.Top = previousControl.Top + previousControl.Height + valueinttextbox
                    tbox.Left = previousControl.Left
                    previousControl = tbox
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Items are cleared before adding, so a Nothing array leaves the box empty and the resulting
    ''' error goes to ShowError.
    ''' </summary>
    Public Sub FillComboBox(ByVal comboname As ComboBox, ByVal items As String())


        Try
            comboname.Items.Clear()

            For Each item As String In items
                comboname.Items.Add(item)
            Next
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

#Region "Dynamically adjusting width of picture box for treeview"


    ''' <summary>
    ''' Returns the widest node, counting collapsed ones: text plus Pad, plus Indent times
    ''' (Level+1), plus 30. Example: text width 80, Indent 19, Level 2 gives 167. An empty tree
    ''' returns Int32.MinValue.
    ''' </summary>
    Public Function MeasureTreeWidth(ByVal treeview As TreeView) As Integer
        Dim g As Graphics
        g = treeview.CreateGraphics
        Dim width As Integer = Int32.MinValue
        For Each node As TreeNode In GetAllNodes(treeview.Nodes)
            Dim newwidth As Integer
            newwidth = g.MeasureString(node.Text & Pad, treeview.Font).Width + (treeview.Indent * (node.Level + 1)) + 30
            If newwidth > width Then
                width = newwidth

            End If
        Next
        g.Dispose()
        Return width
    End Function


    ''' <summary>
    ''' Same pre-order walk as GetAllControls, over every level regardless of expansion.
    ''' </summary>
    Public Function GetAllNodes(ByVal nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim nodeList As New List(Of TreeNode)
        For Each node As TreeNode In nodes
            nodeList.Add(node)
            For Each item As TreeNode In GetAllNodes(node.Nodes)
                nodeList.Add(item)
            Next
        Next

        Return nodeList
    End Function


#End Region

#Region "Writing property differences to a file"
    ''' <summary>
    ''' StreamWriter overwrites any existing file. The variable modifiedparent holds the original
    ''' side's ancestor, so each ancestor pair is passed in the same original-then-modified order as
    ''' the first call. The walk stops when either parent chain ends.
    ''' </summary>
    Public Sub ExportPropertyDiffs(ByVal original As Control, ByVal modified As Control, ByVal file As String)
        Try
            Dim modifiedparent As Control
            Dim originalparent As Control
            Dim w1 As New StreamWriter(file)
            WritePropertyDifferences(original, modified, w1)
            modifiedparent = original.Parent
            originalparent = modified.Parent
            While Not modifiedparent Is Nothing AndAlso Not originalparent Is Nothing
                WritePropertyDifferences(modifiedparent, originalparent, w1)
                modifiedparent = modifiedparent.Parent
                originalparent = originalparent.Parent
            End While
            w1.Close()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Public properties of original's type are looked up by name on modified's type, and a missing
    ''' one counts as empty text. Values are compared by ToString and each difference is written
    ''' through the ComboCopyLine format with five arguments. An exception from any getter leaves
    ''' the loop, so later properties are not written.
    ''' </summary>
    Public Sub WritePropertyDifferences(ByVal original As Control, ByVal modified As Control, ByVal w1 As StreamWriter)
        Try
            For Each property1 As PropertyInfo In original.GetType.GetProperties()
                Dim propertyname As String
                Dim propOriginal As Object
                Dim propModified As Object
                Dim ValOriginal As String
                Dim Valmodified As String

                propertyname = property1.Name
                propOriginal = property1.GetValue(original, Nothing)
                ValOriginal = String.Empty
                If Not propOriginal Is Nothing Then
                    ValOriginal = propOriginal.ToString
                End If

                Dim propModifiedObject As PropertyInfo = modified.GetType.GetProperty(propertyname)
                If propModifiedObject Is Nothing Then
                    propModified = Nothing
                Else
                    propModified = propModifiedObject.GetValue(modified, Nothing)
                End If
                Valmodified = String.Empty
                If Not propModified Is Nothing Then
                    Valmodified = propModified.ToString
                End If

                If ValOriginal <> Valmodified Then
                    w1.WriteLine(ComboCopyLine, original.Name, modified.Name, propertyname, ValOriginal, Valmodified)
                End If
            Next
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub


#End Region
    ''' <summary>
    ''' A trailing pgString is dropped before matching. A path of 248 characters or more, or any
    ''' exception, gives False.
    ''' </summary>
    Public Function IsValidPath(ByVal path As String) As Boolean
        If Right(path, 1) = pgString Then
            path = Left(path, path.Length - 1)
        End If
        Try
            ' Regex.IsMatch succeeds on a match anywhere in the path unless CRegularExpr anchors
            ' itself; the length limit is checked only after a match.
            If Regex.IsMatch(path, CRegularExpr) Then
                If path.Length >= 248 Then
                    Return False
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Nothing rows and DBNull give String.Empty; a bad index is reported through ShowError and
    ''' also gives String.Empty; other values are converted to String implicitly.
    ''' </summary>
    Public Function GetStringValue(ByVal row As System.Data.DataRow, ByVal index As Integer) As String
        Try
            If row Is Nothing Then
                Return String.Empty
            End If
            If row.IsNull(index) Then
                Return String.Empty
            End If
            Return row(index)
        Catch ex As Exception
            ShowError(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Seven statements, each ending with the project ID, run first without a Try, so a failure
    ''' reaches the caller before any folder or file is touched. The folder is deleted recursively.
    ''' Each matching work file gets its own Try, so one failed delete does not stop the rest.
    ''' </summary>
    Public Sub DeleteProjectArtifacts(ByVal projectId As Integer, ByVal deleteFolder As Boolean, ByVal deleteFiles As Boolean)
        ProjectStore.ExecuteSql("" & CStr(projectId))
        ProjectStore.ExecuteSql("" & CStr(projectId))
        ProjectStore.ExecuteSql("" & CStr(projectId))
        ProjectStore.ExecuteSql("" & CStr(projectId))
        ProjectStore.ExecuteSql("" & CStr(projectId))
        ProjectStore.ExecuteSql("" & CStr(projectId) & ComboOPEN_PROJECT_COMMAND_CLOSE)
        ProjectStore.ExecuteSql("" & CStr(projectId))
        If deleteFolder Then
            Dim values As Hashtable = ProjectStore.GetRecordById("", projectId)
            Dim folder As String = CStr(values(""))
            Try
                If Directory.Exists(folder) Then
                    Directory.Delete(folder, True)
                End If
            Catch ex As Exception
                ShowError(ex)
            End Try
        End If
        If deleteFiles Then
            For Each fileName As String In Directory.GetFiles(VsToolHelpers.GetWorkDirectory(), CStr(projectId) & "")
                Try
                    File.Delete(fileName)
                Catch ex As Exception
                    ShowError(ex)
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shown modeless; errors are reported through ShowError.
    ''' </summary>
    Public Sub ShowCompileExecutables()
        Try
            Dim frmCompileExecutables As New frmCompileExecutables()
            frmCompileExecutables.Show()
            Return
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

End Module
