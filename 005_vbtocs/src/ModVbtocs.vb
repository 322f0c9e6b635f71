Imports System.IO
Imports System.Net
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Module modVbtocs
    ''' <summary>
    ''' A block of consecutive codes from 23478 to 23494, each value used once; the START, plain and
    ''' END codes come in triples for OBJ1, OBJ2 and MSG.
    ''' </summary>
    Public Const VBTOCS_MSG As Long = 23478
    Public Const VBTOCS_MSG_START_OBJ1 As Long = 23479
    Public Const VBTOCS_MSG_OBJ1 As Long = 23480
    Public Const VBTOCS_MSG_END_OBJ1 As Long = 23481

    Public Const VBTOCS_MSG_START_OBJ2 As Long = 23482
    Public Const VBTOCS_MSG_OBJ2 As Long = 23483
    Public Const VBTOCS_MSG_END_OBJ2 As Long = 23484

    Public Const VBTOCS_MSG_START_MSG As Long = 23485
    Public Const VBTOCS_MSG_MSG As Long = 23486
    Public Const VBTOCS_MSG_END_MSG As Long = 23487

    Public Const VBTOCS_MSG_EVENT As Long = 23488

    Public Const VBTOCS_MSG_PROJECTID As Long = 23489
    Public Const VBTOCS_MSG_GROUPDONE As Long = 23490

    Public Const VBTOCS_MSG_REQUEST_PRJID As Long = 23491
    Public Const VBTOCS_MSG_EXECSQL As Long = 23492
    Public Const VBTOCS_MSG_EXECSQL_RETURN_DATATABLE As Long = 23493
    Public Const VBTOCS_MSG_GET_ASSEMBLY_ID As Long = 23494

    Public ProblemTypeRows As Hashtable
    Public NAV_COLOR As System.Drawing.Color = System.Drawing.Color.GhostWhite
    Public Commands As Queue(Of Command)

    ''' <summary>
    ''' Set by LoadCodeSamples; stays Nothing until that runs, and keeps its previous value if
    ''' loading fails.
    ''' </summary>
    Public Samples As CodeSamples

    Public HasCommandLineArguments As Boolean = False

    ''' <summary>
    ''' The edition of the program, set by DetectProductEdition from the running assembly's name;
    ''' 0 when the name shows no edition.
    ''' </summary>
    Public Edition As ProductEdition

    Public Enum ProductEdition
        Free = 1
        Lite = 2
    End Enum

    ''' <summary>
    ''' This declares the ANSI form of Win32 SendMessage. lParam is passed by reference, so the
    ''' callee gets the address of an Integer, which is where EM_SETTABSTOPS reads its tab-stop
    ''' array.
    ''' </summary>
    Public Declare Function SendMessageA Lib "user32" (ByVal TBHandle As IntPtr, _
     ByVal EM_SETTABSTOPS As Integer, _
     ByVal wParam As Integer, _
     ByRef lParam As Integer) As Boolean

    Public Sub MouseBusy()
        ' DoEvents lets the window process pending messages so the new cursor shows before long
        ' work starts on the UI thread; any error is ignored so a cursor change never interrupts
        ' the caller.
        Try
            'Change cursor to Hourglass type.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Application.DoEvents()
        Catch ex As Exception
            'Handles any exception.
        End Try
    End Sub

    Public Sub MouseNormal()
        ' Restores the default cursor in the same way as MouseBusy; errors are ignored.
        Try
            'Change cursor to Normal type.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Application.DoEvents()
        Catch ex As Exception
            'Handles any exception.
        End Try
    End Sub

    Public Sub MouseHand()
        ' Shows the hand cursor in the same way as MouseBusy; errors are ignored.
        Try
            'Change cursor to the Hand type.
            Cursor.Current = System.Windows.Forms.Cursors.Hand
            Application.DoEvents()
        Catch ex As Exception
            'Handles any exception.
        End Try
    End Sub

    ' Load the code samples the options screen shows for its controls
    Public Sub LoadCodeSamples()
        Try
            ' On failure the error is reported and Samples keeps whatever it held before.
            Samples = CodeSamples.Load()
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ' Find the edition from the name of the running assembly; the first pattern it matches wins.
    Public Sub DetectProductEdition()
        ' Reset first, so a name matching none of the patterns leaves the edition at 0, which no
        ' ProductEdition member names.
        Edition = CType(0, ProductEdition)
        Dim assemblyName As String = System.Reflection.Assembly.GetExecutingAssembly.FullName
        ' Like is VB pattern matching against the assembly's full display name; the tests run in
        ' order and stop at the first match, so an earlier pattern shadows later ones.
        If assemblyName Like StringTable.GetString(2089302043) Then
            Edition = CType(1, ProductEdition)
        ElseIf assemblyName Like StringTable.GetString(2089302025) Then
            Edition = CType(2, ProductEdition)
        ElseIf assemblyName Like StringTable.GetString(2089302135) Then
            Edition = CType(3, ProductEdition)
        ElseIf assemblyName Like StringTable.GetString(2089302117) Then
            Edition = CType(4, ProductEdition)
        ElseIf assemblyName Like StringTable.GetString(2089302099) Then
            Edition = CType(5, ProductEdition)
        End If
    End Sub

    Public Sub EndProgram()
        Try
            ' Application.Exit asks every open form to close and ends the message loops; any error
            ' raised during that is ignored.
            Application.Exit()
        Catch
        End Try
    End Sub

    Public Sub ConvertProject()
        Try
            Dim o As OpenFileDialog = New OpenFileDialog
            o.CheckFileExists = True
            o.Title = "Pick VB.Net Project to Convert"
            o.AddExtension = True
            o.Filter = "VB.Net Project Files|*.vb*proj"
            o.DefaultExt = ".vbproj"
            o.Multiselect = False
            ' The result of ShowDialog is not checked; a cancelled dialog leaves FileName empty,
            ' which the next test catches.
            o.ShowDialog()

            Dim result As String = o.FileName
            If result = "" Then
                Exit Sub
            End If

            Dim version As VisualStudioVersionEnum = ModCommon.ProjectFileVersion(result)

            ' When the options screen is switched on, its shared IsCancelled flag, read after the
            ' modal dialog closes, decides whether conversion goes ahead.
            If ApplicationSettings.ShowProjectConversionOptionsScreen Then
                Dim optionsForm As New frmConvertProjectOptions
                optionsForm.ProjectFileName = result
                optionsForm.ShowDialog()
                If frmConvertProjectOptions.IsCancelled Then
                    Return
                End If
            End If

            ' Hands the chosen file to the overload that takes a file name, which checks the
            ' project's status and starts conversion.
            ConvertProject(result)
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' True if the .net framework for the version of VS requested is installed. 
    ''' In the case of VS2012+ it actually checks for .net framework minus one.
    ''' </summary>
    Public Function IsDotNetFrameworkInstalledForVersion(ByVal version As VisualStudioVersionEnum) As Boolean
        ' Undetermined and any version not listed here, such as VS2017, are reported through
        ' ShouldntGetHere and then treated as installed, so StartConverterProcess goes on to start
        ' a worker for them.
        Select Case version
            Case VisualStudioVersionEnum.Undetermined
                ShouldntGetHere()
                Return True
            Case VisualStudioVersionEnum.VS2003
                If DotNet11 Then Return True
            Case VisualStudioVersionEnum.VS2005
                If DotNet20 Then Return True
            Case VisualStudioVersionEnum.VS2008
                If DotNet35 Then Return True
            Case VisualStudioVersionEnum.VS2010
                If DotNet40 Then Return True
            Case VisualStudioVersionEnum.VS2012
                If DotNet45 Then Return True
            Case VisualStudioVersionEnum.VS2013
                If DotNet451 Then Return True
            Case VisualStudioVersionEnum.VS2015
                If DotNet453 Then Return True
            Case Else
                ShouldntGetHere()
                Return True
        End Select
        ' Reached only when a listed version's framework flag is False.
        Return False
    End Function


    'Change tthe conversion options to control how conversion occurs
    Public Sub ChangeConversionOptions()
        Try
            MouseBusy()
            Dim conversionOptions As New frmOptions
            ' Shown modeless, so this returns at once while the options screen stays open.
            conversionOptions.Show()
        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Begin conversion of the specified project. Assumes project has been analyzed.
    ''' Need to give user choice of what they want to do on the new screen based on current
    ''' project status.
    ''' </summary>
    Public Sub ConvertProject(ByVal fileName As String)
        Try
            MouseBusy()
            ' Finds the project row for this file or creates one; the id keys every later lookup
            ' and is passed on to the status form.
            Dim projectId As Integer = ModDatabaseCommon.InsertOrFindProject(fileName, VisualStudioVersionEnum.Undetermined)
            Dim dr As DataRow, statusId As Integer, targetDirectory As String, targetFileName As String
            If ApplicationSettings.PromptIfAlreadyConverted Then
                ' Reads the status and target location of this one project; dr(0) to dr(2) follow
                ' the column order of this SELECT.
                Dim sql As String = "SELECT ProjectStatusId, TargetDirectory, TargetFileName FROM Project WHERE Id = " & projectId
                dr = ExecSqlReturnFirstRow(sql)
                statusId = dr(0)
                targetDirectory = dr(1)
                targetFileName = dr(2)
                ' if already converted, offer options. Otherwise don't bug them.
                If statusId = ProjectStatus.Conversion_Finished Or statusId = ProjectStatus.Re_Conversion_Finished Then
                    ' might have previously converted, but have they deleted it?
                    If File.Exists(targetDirectory & targetFileName) Then
                        Dim f3 As New frmAlreadyConverted
                        f3.ShowDialog()
                        ' The dialog sets the shared Action; ConvertAgain falls through to the
                        ' status form below, while the other two choices restore the cursor and
                        ' leave.
                        Select Case frmAlreadyConverted.Action
                            Case ActionList.ConvertAgain
                                ' nothing to do, will go ahead and convert again.
                            Case ActionList.DontConvert
                                MouseNormal()
                                Exit Sub
                            Case ActionList.ShowPrevious
                                ' don't convert again, just show notes.
                                Dim f2 As New frmProjectConversionResults(projectId, VisualStudioVersionEnum.Undetermined, InitialView.Notes)
                                ' Opens the results of the earlier run at its notes without
                                ' converting again.
                                f2.Show()
                                MouseNormal()
                                Exit Sub

                        End Select

                    End If

                End If
            End If

            ' Reached for a new or unfinished project, a finished one whose output is gone,
            ' ConvertAgain, or when prompting is off; the status form takes over from here.
            Dim f As New frmCheckingStatus(projectId, fileName)
            f.Show()

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ' Display a dialog enabling user to choose multiple projects to convert as a group
    Public Sub ConvertMultipleProjects()
        Try
            Dim f As New frmOpenOrCreateProjectGroup
            f.Show()

        Catch ex As Exception
            ' Errors here are shown raw in a message box instead of going through HandleException.
            MsgBox(ex.ToString)

        End Try

    End Sub

    ' Display a dialog allowing user to enter registration info
    Public Sub UnlockProgram()
        Try
            Dim f As New frmEnterRegistrationCode
            ' Any error is swallowed, so a failure to show the dialog leaves the program as it
            ' was.
            f.ShowDialog()

        Catch ex As Exception
        End Try
    End Sub

    ' Open associates web page
    Public Sub OpenWebPage(ByVal url As String)
        Try
            ' Process.Start with a URL opens it in the default handler for its scheme; failures
            ' are ignored.
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
        End Try
    End Sub

    ' Launch browser to purchase LorneRex
    Public Sub BuyProgram()
        ' Goes through OpenWebPage, so a failure to open the browser is silent.
        OpenWebPage("http://www.lornerex.example/buy.htm")
    End Sub

    ' Launch browser to LorneRex website
    Public Sub LorneRexWebsite()
        OpenWebPage("http://www.lornerex.example")
    End Sub


    ' Launch a file
    Public Sub StartFile(ByVal fileName As String)
        Try
            ' Opens the file with the application the shell associates with it; failures are
            ' ignored.
            Process.Start(fileName)

        Catch
        End Try
    End Sub

    ' Get all /embedded controls of specified control
    Public Function AllControls(ByVal c As Control) As List(Of Control)
        ' Depth-first walk: each child is followed directly by all of its own descendants, and c
        ' itself is not included; a control with no children gives an empty list.
        Dim result As New List(Of Control)

        For Each c2 As Control In c.Controls
            result.Add(c2)
            For Each c3 As Control In AllControls(c2)
                result.Add(c3)
            Next
        Next

        Return result

    End Function

    ' Get all  controls of specified type in specified control
    Public Function AllLabelsIn(ByVal c As Control) As List(Of Label)
        Dim result As New List(Of Label)

        For Each c2 As Control In AllControls(c)
            ' TypeOf also matches classes derived from Label, such as LinkLabel.
            If TypeOf (c2) Is Label Then
                result.Add(CType(c2, Label))
            End If

        Next

        Return result

    End Function

    ' Find outer relative position of all controls derived from outer control
    Public Function AbsoluteX(ByVal c As Control) As Integer
        ' Adds Location.X from c up through every parent; a top-level form's Location is in screen
        ' coordinates, so it is counted too. Example: a button at X 10 in a panel at X 20 on a
        ' form at X 100 gives 130.
        If c.Parent Is Nothing Then Return c.Location.X

        Return c.Location.X + AbsoluteX(c.Parent)

    End Function

    Public Function AbsoluteY(ByVal c As Control) As Integer
        ' The same walk as AbsoluteX, on the Y axis.
        If c.Parent Is Nothing Then Return c.Location.Y

        Return c.Location.Y + AbsoluteY(c.Parent)

    End Function

    'Given a control and a row from a recordset, take the
    'values in the row and fill in the values of that
    'control and all of its child controls. Related to the
    'tag property.
    Public Sub PopulateFromRow(ByVal ctrl As Control, ByVal row As Hashtable)
        Dim c As Control, s As String
        ' Only the descendants of ctrl are filled, never ctrl itself; each child's own children
        ' are handled before the child is matched.
        For Each c In ctrl.Controls
            PopulateFromRow(c, row)
            For Each s In row.Keys
                ' Tag and key are compared trimmed and upper-cased, so a Tag of "name " matches
                ' the key "NAME"; a control without a Tag is skipped.
                If c.Tag IsNot Nothing AndAlso CType(c.Tag, String).ToUpper.Trim = s.ToUpper.Trim Then
                    ' A control whose Tag matches several keys ends with the value of the last
                    ' match in the table's key order.
                    c.Text = row(s)
                End If
            Next
        Next

    End Sub

    Public Sub SetLanguageName(ByVal c As Control)
        ' Replaces every "C#" in the text with the configured target language name; a text without
        ' it is left unchanged.
        c.Text = c.Text.Replace("C#", ModCommon.TargetLanguageName)
    End Sub
    Public Sub SetLanguageName(ByVal c As ToolBarButton)
        c.Text = c.Text.Replace("C#", ModCommon.TargetLanguageName)
    End Sub

    Public Sub SetLanguageName(ByVal c As ColumnHeader)
        c.Text = c.Text.Replace("C#", ModCommon.TargetLanguageName)
    End Sub

    Public Sub SetLanguageName(ByVal c As MenuItem)
        c.Text = c.Text.Replace("C#", ModCommon.TargetLanguageName)
    End Sub

    Public Sub SetLanguageName(ByVal c As HighlightPanel.HighlightPanel)
        ' A HighlightPanel shows two texts, so both Description and Title are replaced.
        c.Description = c.Description.Replace("C#", ModCommon.TargetLanguageName)
        c.Title = c.Title.Replace("C#", ModCommon.TargetLanguageName)
    End Sub

    ' Put the target language's name for "C#" in the texts of a control and all its controls
    Public Sub Localize(ByVal c As Control)
        ' c itself goes through the Control overload. Overloads are chosen at compile time, so
        ' each HighlightPanel must be cast to reach the overload that changes Title and
        ' Description rather than Text.
        SetLanguageName(c)
        For Each c2 As Control In AllControls(c)
            If TypeOf c2 Is HighlightPanel.HighlightPanel Then
                SetLanguageName(CType(c2, HighlightPanel.HighlightPanel))
            Else
                SetLanguageName(c2)
            End If
        Next
    End Sub

    ' Show the text of a control in bold
    Public Sub SetFontBold(ByVal c As Control)
        ' The Font(prototype, style) constructor sets the style to exactly Bold, so a font that
        ' was italic or underlined loses that style.
        c.Font = New Font(c.Font, FontStyle.Bold)
    End Sub

    ' Widen the drop-down list of a combo box to its widest item
    Public Sub SetComboBoxWidth(ByVal cb As ComboBox)
        Try
            ' Starts from the current drop-down width, so the list is only ever widened, never
            ' narrowed.
            Dim width As Integer = cb.DropDownWidth
            Using g As Graphics = cb.CreateGraphics()
                For Each item As Object In cb.Items
                    ' Adds the vertical scroll bar's width so the longest item is not hidden under
                    ' the bar when the list scrolls. Example: text 180 px wide with a 17 px bar
                    ' needs 197.
                    Dim itemWidth As Integer = CInt(g.MeasureString(cb.GetItemText(item), cb.Font).Width) + SystemInformation.VerticalScrollBarWidth
                    If itemWidth > width Then
                        width = itemWidth
                    End If
                Next
            End Using
            cb.DropDownWidth = width
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ' Clear the highlight of the main window's task panels: the panel clicked to open a dialog
    ' stays lit, as it gets no mouse leave while the dialog is up.
    Public Sub DisableHighlighting()
        Try
            For Each f As Form In Application.OpenForms
                ' Only frmMain windows are searched; panels on other forms are left as they are.
                If TypeOf f Is frmMain Then
                    For Each c As Control In AllControls(f)
                        If TypeOf c Is HighlightPanel.HighlightPanel Then
                            CType(c, HighlightPanel.HighlightPanel).Unhighlight()
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Function GetProblemTypes() As Hashtable
        ' Keyed by the Id column, with the whole DataRow as the value; if an Id repeats, the first
        ' row wins and later ones are skipped.
        Dim result As New Hashtable
        Dim row As DataRow
        Dim id As Integer
        For Each row In ModDatabaseCommon.ExecSqlReturnDataRows("SELECT * FROM ProblemType")
            id = row("Id")
            If Not result.Contains(id) Then
                result.Add(id, row)
            End If
        Next

        Return result

    End Function

    Public Sub OpenVsProject(ByVal projectFileName As String, ByVal vsVersion As VisualStudioVersionEnum)
        Try
            ' An unknown version is read from the project file itself before the Visual Studio
            ' path is looked up.
            If vsVersion = VisualStudioVersionEnum.Undetermined Then
                vsVersion = ModCommon.ProjectFileVersion(projectFileName)
            End If

            Dim VsPathToUse As String = ModCommon.VisualStudioPath(vsVersion)

            If VsPathToUse <> "" Then
                ' The project path is quoted so a path with spaces reaches Visual Studio as a
                ' single argument.
                Process.Start(VsPathToUse, Chr(34) & projectFileName & Chr(34))
            Else
                ' Without Visual Studio, this setting chooses between a dialog explaining the
                ' problem and letting the shell open the project file with its associated program.
                If ApplicationSettings.PromptIfVisualStudioNotFound Then
                    Dim f As New frmVisualStudioNotFound
                    f.Version = vsVersion
                    f.ProjectFileName = projectFileName
                    f.ShowDialog()
                Else
                    Process.Start(projectFileName)
                End If
            End If


        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Public Sub DebugConversion(ByVal projectId As Integer, ByVal projectFileName As String, ByVal vsVersion As VisualStudioVersionEnum)
        Dim executableFileName As String = ""
        Dim projectToDebug As String = ""
        ' Records the project id as a VB application setting, which SaveSetting stores under the
        ' current user's registry.
        SaveSetting(ModCommon.AppName, "Settings", "LastProjectId", projectId)

        ' Keeps the part of the running assembly's path before the first backslash, which is its
        ' drive: C:\Tools\app.exe gives C:, so the VS2003 project below becomes
        ' C:\v\vbtocsexe\vbtocsexe.vbproj.
        Dim basePath As String = Split(Reflection.Assembly.GetExecutingAssembly.Location, "\")(0)

        If vsVersion = VisualStudioVersionEnum.Undetermined Then
            vsVersion = ModCommon.ProjectFileVersion(projectFileName)
        End If
        ' Each version maps to a Visual Studio executable and to a debug project in its own
        ' folder, v through v8; the VS2003 case starts the VS2005 executable.
        Select Case vsVersion
            Case VisualStudioVersionEnum.VS2003
                executableFileName = ModCommon.VS2005Path
                projectToDebug = basePath & "\v\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2005
                executableFileName = ModCommon.VS2005Path
                projectToDebug = basePath & "\v2\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2008
                executableFileName = ModCommon.VS2008Path
                projectToDebug = basePath & "\v3\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2010
                executableFileName = ModCommon.VS2010Path
                projectToDebug = basePath & "\v4\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2012
                executableFileName = ModCommon.VS2012Path
                projectToDebug = basePath & "\v5\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2013
                executableFileName = ModCommon.VS2013Path
                projectToDebug = basePath & "\v6\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2015
                executableFileName = ModCommon.VS2015Path
                projectToDebug = basePath & "\v7\vbtocsexe\vbtocsexe.vbproj"
            Case VisualStudioVersionEnum.VS2017
                executableFileName = ModCommon.VS2017Path
                projectToDebug = basePath & "\v8\vbtocsexe\vbtocsexe.vbproj"
        End Select
        ' Nothing starts for an unlisted version or when the mapped path is empty; devenv's
        ' /Command switch runs Debug.StepInto once the project has loaded.
        If executableFileName <> "" Then
            Process.Start(executableFileName, Chr(34) & projectToDebug & Chr(34) & " /Command Debug.StepInto")
        End If


    End Sub

    'Structure conversion
    Public Function MidSql(ByVal expr As String, ByVal startPos As String) As String
        ' Builds SQL text for a mid$ call, inserting both arguments verbatim: MidSql("Name", "3")
        ' gives "mid$(Name, 3)".
        Return "mid$(" & expr & ", " & startPos & ")"

    End Function

    ''' <summary>
    ''' Outcome of reading a build results file; Not_Compiled covers both a missing file and a read
    ''' error.
    ''' </summary>
    Public Enum CompileResult
        Success
        Fail
        Not_Compiled
    End Enum

    ' Open a file using notepad
    Public Sub OpenInNotepad(ByVal fileName As String)
        Try
            Dim pi As String = "notepad " & fileName
            ' Style 1 is AppWinStyle.NormalFocus, so Notepad opens in a normal window with focus;
            ' the file name is appended as it is.
            Shell(pi, 1)

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    ' Shorter description of a timespan
    Public Function TimeSpanShortDescription(ByVal ts As TimeSpan) As String
        ' Minutes and seconds always have two digits, and hours appear only when nonzero.
        ' Examples: 0:05:07 gives "05:07", 0:12:03 gives "12:03" and 1:05:07 gives "1:05:07". Days
        ' are dropped because TimeSpan.Hours is the 0-23 component, so 25 hours shows as
        ' "1:00:00".
        TimeSpanShortDescription = ""
        ' The leading zero before minutes below 10 is written here when there are no hours, and
        ' after the hours at line two below when there are.
        If ts.Hours = 0 AndAlso ts.Minutes < 10 Then TimeSpanShortDescription += "0"
        If ts.Hours > 0 Then TimeSpanShortDescription += ts.Hours.ToString & ":"
        If ts.Hours > 0 AndAlso ts.Minutes < 10 Then TimeSpanShortDescription += "0"
        TimeSpanShortDescription += ts.Minutes.ToString & ":"
        If ts.Seconds < 10 Then TimeSpanShortDescription += "0"
        TimeSpanShortDescription += ts.Seconds.ToString

    End Function

    ' Download a string from the specified url
    Public Function DownloadString(ByVal url As String) As String
        Try

            ' Any failure, a network error included, gives "", the same as an empty page;
            ' ValidateKey relies on "" to fall back to its local check.
            Dim client As New WebClient
            Dim result As String = client.DownloadString(url)

            Return result

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ' Download an entire web page and return as a string
    Public Function DownloadUrl(ByVal url As String) As List(Of String)
        Dim result As New List(Of String)
        Try
            ' All three disposable objects are released when the block is left, also when reading
            ' fails.
            Using client As New WebClient, stream As Stream = client.OpenRead(url), reader As StreamReader = New StreamReader(stream)

                Dim item As String = ""
                item = reader.ReadLine()
                ' ReadLine returns Nothing at the end of the stream; lines are stored without
                ' their terminators.
                Do Until item Is Nothing
                    result.Add(item)
                    item = reader.ReadLine()
                Loop

            End Using

            Return result

        Catch ex As Exception
            ' On failure the lines read so far are returned, so a broken download gives a partial
            ' list rather than an error.
            Return result
        End Try

    End Function

    Public Sub ExtractMessageData(ByVal lParam As Integer, ByRef projectId As Integer, ByRef paramData As Integer)
        ' The low 8 bits of lParam are the parameter data and the remaining bits are the project
        ' id. Example: &H1234 gives paramData &H34 (52) and projectId &H12 (18). >> on an Integer
        ' keeps the sign, so a negative lParam gives a negative id.
        paramData = lParam And &HFF
        projectId = lParam >> 8

    End Sub

    Public Function ExtractParamDataFromMessage(ByVal lParam As Integer) As Integer
        ' The same low-8-bit part that ExtractMessageData takes, without the project id.
        Return lParam And &HFF

    End Function

    Public Sub ProvideRequestedAssemblyId(ByVal processId As Integer)
        Try
            ' Reads an assembly name from "<processId>.txt" in the common application data folder
            ' and writes the id found for it back into the same file, so the file becomes the
            ' answer for that process id.
            Dim fileName As String = CommonApplicationDataPath() & processId & ".txt"
            Dim assemblyName As String = ReadFileToString(fileName)
            Dim assemblyId As Integer = ModOleDb.GetAssemblyId(assemblyName)
            WriteIntToFile(fileName, assemblyId)

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub

    Public Sub ProvideProjectIdToProcess(ByVal processId As Integer, ByVal projectId As Integer)
        ' Uses the same file naming as ProvideRequestedAssemblyId: the project id is written to
        ' "<processId>.txt", keyed by the process id.
        Dim fileName As String = CommonApplicationDataPath() & processId.ToString & ".txt"
        WriteIntToFile(fileName, projectId)
    End Sub

    Public Sub RemoteExecuteSql(ByVal processId As Integer)
        Try
            ' The SQL comes from this process id's "sql" cache file; the file is deleted only
            ' after the statement runs, so a failing statement leaves it in place.
            Dim fileName As String = CacheFileName(processId, "sql")
            Dim sr As New StreamReader(fileName)
            Dim sql As String = sr.ReadToEnd
            sr.Close()

            ModOleDb.ExecSql(sql)
            File.Delete(fileName)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    Public Sub RemoteExecuteSqlReturnDataTable(ByVal processId As Integer)
        Try
            Dim fileName As String = CacheFileName(processId, "sql")
            Dim sr As New StreamReader(fileName)
            Dim sql As String = sr.ReadToEnd
            sr.Close()

            Dim dt As DataTable = ModOleDb.ExecSqlReturnDataTable(sql)
            ' DataTable.WriteXml requires a table name, so one is set before writing; the table
            ' goes to the process's "dt" cache file after the "sql" request file is removed.
            dt.TableName = "dt"
            File.Delete(fileName)
            fileName = CacheFileName(processId, "dt")
            dt.WriteXml(fileName)

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub


    Public Function CompileResultFromResultsFile(ByVal resultsFileName As String) As CompileResult
        Try
            If Not File.Exists(resultsFileName) Then
                Return CompileResult.Not_Compiled
            End If
            Dim sr As New StreamReader(resultsFileName)
            Dim s As String = sr.ReadToEnd
            sr.Close()

            ' Looks for a build summary count of "0 failed"; the \b stops "10 failed" from
            ' matching, since there is no word boundary between 1 and 0.
            If Regex.IsMatch(s, "\b0 failed") Then
                Return CompileResult.Success
            Else
                Return CompileResult.Fail
            End If


        Catch ex As Exception
            HandleException(ex)
            Return CompileResult.Not_Compiled
        End Try

    End Function

    'Set the tab stops for a text box.
    Public Sub SetTextBoxTabStops(ByVal ctlTextBox As TextBox, ByVal NumberOfSpacesPerTab As Integer)
        ' Constant from Windows API
        Const EM_SETTABSTOPS As Integer = &HCB
        ' EM_SETTABSTOPS measures tab stops in dialog template units, four to an average character
        ' width, so NumberOfSpacesPerTab * 4 places stops that many characters apart; wParam 1
        ' passes one stop, which the control repeats across the line.
        Dim lParam As Integer : lParam = &H10

        ' Set the Tab Stops
        SendMessageA(ctlTextBox.Handle, EM_SETTABSTOPS, 1, NumberOfSpacesPerTab * 4)

    End Sub

    Public Function FindLabelHeight(ByVal label As Label) As Integer
        Dim s As String = label.Text
        ' Blank text is measured as "A", so an empty label still gets the height of one line.
        If s.Trim = "" Then
            s = "A"
        End If
        Dim f As Font = label.Font
        ' The width is fixed to the label's and the height left at 5000, so MeasureString wraps
        ' the text and reports the full wrapped height.
        Dim w As New SizeF(CSng(label.Width), 5000)
        Using lblGraphics As Graphics = Graphics.FromHwnd(label.Handle)
            Dim sizeF As SizeF = lblGraphics.MeasureString(s, f, w)
            ' The Single height is converted to Integer on return, which rounds it to a whole
            ' pixel.
            Return sizeF.Height
        End Using

    End Function

    ' Read C# file that we generated
    Public Function ReadCodeFile(ByVal fileName As String) As String
        Try
            Dim csfile As String = fileName
            ' When the path is missing, two fallbacks are tried in turn: first "\CS\My Project\"
            ' becomes "\CS\Properties\", then "\CS\" in that result becomes "\CS\Properties\".
            ' Example: ...\CS\My Project\AssemblyInfo.cs is looked for as
            ' ...\CS\Properties\AssemblyInfo.cs. Returns "" if none exists.
            If Not File.Exists(csfile) Then
                csfile = Replace(csfile, "\CS\My Project\", "\CS\Properties\")
                If Not File.Exists(csfile) Then
                    csfile = Replace(csfile, "\CS\", "\CS\Properties\")
                    If Not File.Exists(csfile) Then
                        Return ""
                    End If
                End If
            End If

            Dim sr As New StreamReader(csfile)
            Dim s As String = sr.ReadToEnd
            sr.Close()
            Return s

        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try

    End Function

    ' Stack controls vertically with specified pixels separating them.
    Public Sub VerticallyStack(ByVal ParamArray controlOrDistance() As Object)
        ' Example: VerticallyStack(lbl, 10, txt1, txt2) puts txt1 10 px below lbl and txt2 5 px
        ' below txt1, each aligned to lbl's Left. A hidden control is skipped, and the next
        ' visible one stacks under the last visible control.
        If controlOrDistance.Length = 0 Then Exit Sub
        ' The first argument must be a Control; it is the anchor and is never moved.
        Dim c As Control = controlOrDistance(0)

        Dim distance As Integer
        For a As Integer = 0 To controlOrDistance.Length - 2
            If TypeOf (controlOrDistance(a + 1)) Is Control Then
                Dim c2 As Control = controlOrDistance(a + 1)
                If c2.Visible Then
                    ' The element just before a control sets the gap; if it is not numeric, as
                    ' when it is another control, the gap is 5 pixels.
                    If IsNumeric(controlOrDistance(a)) Then
                        distance = controlOrDistance(a)
                    Else
                        distance = 5
                    End If
                    c2.Top = c.Top + c.Height + distance
                    c2.Left = c.Left
                    c = c2
                End If
            End If

        Next
    End Sub

    Public Sub LoadComboBox(ByVal cb As ComboBox, ByVal items() As String)
        Try
            ' Existing items are cleared first, so the box ends with exactly the given items, in
            ' their order.
            cb.Items.Clear()
            For Each item As String In items
                cb.Items.Add(item)
            Next

        Catch ex As Exception
            HandleException(ex)

        End Try

    End Sub

    'Gets the preferred width for the tree view based on the width of the nodes.
    'Leaves some room for indent.
    Public Function GetPreferredTreeviewWidth(ByVal tv As TreeView) As Integer
        ' Starts at Integer.MinValue, so a tree with no nodes returns that value.
        Dim result As Integer = Integer.MinValue
        Dim iWidth As Integer
        Using g As Graphics = tv.CreateGraphics
            For Each tn As TreeNode In AllNodes(tv.Nodes)
                ' Each node needs its text plus "XXX" as padding, one indent per level counting
                ' the root level, and 30 more pixels. Example: text measuring 100 px at level 1
                ' with Indent 19 gives 100 + 38 + 30 = 168.
                iWidth = CInt(g.MeasureString(tn.Text & "XXX", tv.Font).Width + (tv.Indent * (tn.Level + 1)) + 30)
                If iWidth > result Then
                    result = iWidth
                End If
            Next
        End Using

        Return result

    End Function

    Public Function AllNodes(ByVal nodes As TreeNodeCollection) As List(Of TreeNode)
        ' The same pre-order walk as AllControls, over tree nodes at every depth.
        Dim result As New List(Of TreeNode)
        For Each tn As TreeNode In nodes
            result.Add(tn) ' first add the current node
            For Each tn2 As TreeNode In AllNodes(tn.Nodes) ' then add all child nodes
                result.Add(tn2)
            Next

        Next

        Return result

    End Function


    ' Compare the properties of the two controls and write to a csv file
    Public Sub CompareControls(ByVal c1 As Control, ByVal c2 As Control, ByVal fileName As String)
        Try
            Dim sw As New StreamWriter(fileName)

            ' Compares the two controls, then their parents pair by pair up the chain, stopping
            ' when either side has no parent left, so differences in the containers are written
            ' too.
            CompareControls(c1, c2, sw)
            Dim x1 As Control = c1.Parent
            Dim x2 As Control = c2.Parent
            Do Until x1 Is Nothing OrElse x2 Is Nothing
                CompareControls(x1, x2, sw)
                x1 = x1.Parent
                x2 = x2.Parent
            Loop

            sw.Close()

        Catch ex As Exception
            HandleException(ex)

        End Try

    End Sub

    Public Sub CompareControls(ByVal c1 As Control, ByVal c2 As Control, ByVal sw As StreamWriter)
        Try

            ' Walks c1's public properties and looks up c2's property by name; a property c2 lacks
            ' compares as "".
            For Each prop As System.Reflection.PropertyInfo In c1.GetType.GetProperties
                Dim propName As String = prop.Name
                Dim value1 As Object = prop.GetValue(c1, Nothing)
                Dim c1value As String = ""
                If value1 IsNot Nothing Then
                    c1value = value1.ToString
                End If

                Dim prop2 As System.Reflection.PropertyInfo = c2.GetType.GetProperty(propName)
                Dim value2 As Object
                If prop2 Is Nothing Then
                    value2 = Nothing
                Else
                    value2 = prop2.GetValue(c2, Nothing)
                End If
                Dim c2value As String = ""
                If value2 IsNot Nothing Then
                    c2value = value2.ToString
                End If

                ' Only differences are written, one line each: name1,name2,property,value1,value2,
                ' with values in their ToString form and unquoted.
                If c1value <> c2value Then
                    sw.WriteLine("{0},{1},{2},{3},{4}", c1.Name, c2.Name, propName, c1value, c2value)

                End If

            Next

        Catch ex As Exception
            HandleException(ex)

        End Try

    End Sub

    ' True if path is well-formed for current environment
    Public Function IsValidPath(ByVal pathString As String) As Boolean
        ' The pattern below knows only Windows paths; elsewhere a path is valid when it holds no
        ' character this machine forbids in paths.
        If IO.Path.DirectorySeparatorChar <> "\"c Then
            Return pathString <> "" AndAlso pathString.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0
        End If

        ' A trailing backslash is dropped first, so "C:\Temp\" is checked as "C:\Temp".
        If Right(pathString, 1) = "\" Then
            pathString = Left(pathString, pathString.Length - 1)
        End If

        ' The pattern accepts an optional root of "X:\" or "\\", then backslash-separated parts
        ' that are ".", ".." or names free of \ / : * ? " | < > that neither start nor end with a
        ' dot or space, and a last part that must be such a name. Example: "C:\Temp\a.txt"
        ' matches, "C:\Temp\a." does not.
        Try

            ' Check the path format
            If Regex.IsMatch(pathString, _
              "^(([a-zA-Z]:|\\)\\)?(((\.)|(\.\.)|" _
              + "([^\\/:\*\?" + Chr(34) + "\|<>\. ](([^\\/:\*\?" _
              + Chr(34) + "\|<>\. ])|([^\\/:\*\?" + Chr(34) + "\|<>]*[^" _
              + "\\/:\*\?" + Chr(34) + "\|<>\. ]))?))\\)*[^\\/" _
              + ":\*\?" + Chr(34) + "\|<>\. ](([^\\/:\*\?" + Chr(34) _
              + "\|<>\. ])|([^\\/:\*\?" + Chr(34) + "\|<>]*[^\\/:\*\?" _
              + Chr(34) + "\|<>\. ]))?$") Then

                ' Check for path length less than 248 characters
                If (pathString.Length _
                  >= 248) Then
                    ' Paths of 248 characters or more are refused; 248 is the Windows limit for a
                    ' directory path.
                    Return False
                Else
                    Return True
                End If

            Else
                ' path is not in the correct format
                Return False
            End If

        Catch ex As Exception
            Return False

        End Try

    End Function

    Public Function GetString(ByVal row As DataRow, ByVal columnIndex As Integer) As String
        Try
            ' A missing row or a DBNull value gives ""; any other value is converted to String on
            ' return, and an error such as a bad index is reported and also gives "".
            If row Is Nothing Then
                Return ""
            End If
            If row.IsNull(columnIndex) Then
                Return ""
            End If

            Return row.Item(columnIndex)
        Catch ex As Exception
            HandleException(ex)
            Return ""

        End Try

    End Function

    Public Sub DeleteProject(ByVal projectId As Integer, Optional ByVal removeTargetDirectory As Boolean = False, Optional ByVal removeXmlFiles As Boolean = False)
        Dim fileName As String = ""
        ' The target directory is read before the Project row is deleted below, since the row is
        ' gone afterwards.
        If removeTargetDirectory Then
            Dim row As Hashtable = ModOleDb.GetRow("Project", projectId)
            fileName = row("TargetDirectory")
        End If

        ' Order matters: File rows are found through ProjectFile, so they are deleted before the
        ' ProjectFile rows, and the Project row goes last, after every table that refers to it.
        ModOleDb.ExecSql("delete from file where id in (select fileid from projectfile where projectid=" & projectId & ")")
        ModOleDb.ExecSql("delete from projectfile where projectid=" & projectId)
        ModOleDb.ExecSql("delete from compilererror where projectid=" & projectId)
        ModOleDb.ExecSql("delete from conversionnote where projectid=" & projectId)
        ModOleDb.ExecSql("delete from problem where projectid=" & projectId)
        ModOleDb.ExecSql("delete from projectgroupproject where projectid=" & projectId)
        ModOleDb.ExecSql("delete from project where id=" & projectId)

        If removeTargetDirectory Then
            Try

                ' The directory is removed with all its contents; a failure is reported and the
                ' remaining cleanup still runs.
                If Directory.Exists(fileName) Then
                    Directory.Delete(fileName, True)
                End If

            Catch ex As Exception
                HandleException(ex)

            End Try

        End If

        If removeXmlFiles Then
            ' Matches "<projectId>_*.xml" in all subfolders; the underscore keeps project 1 from
            ' matching the files of project 11. A file that fails to delete is reported and
            ' skipped.
            For Each xmlFileName As String In Directory.GetFiles(CommonApplicationDataPath(), projectId & "_*.xml", SearchOption.AllDirectories)
                Try
                    File.Delete(xmlFileName)

                Catch ex As Exception
                    HandleException(ex)

                End Try

            Next

        End If

    End Sub

    ' Start a converter process (vbtocsexe.exe, beside the program) for one project
    Public Function StartConverterProcess(ByVal projectId As Integer, ByVal handle As Integer, ByVal version As VisualStudioVersionEnum, ByVal command As String, ByRef errKind As ProblemTypes) As Process
        Dim projectIds As New ArrayList
        ' Wraps the single id in a list for the overload below.
        projectIds.Add(projectId)
        Return StartConverterProcess(projectIds, handle, version, command, errKind)
    End Function

    ''' <summary>
    ''' Start a converter process for the projects, with the arguments "command handle id id ...";
    ''' the process reports to the window of that handle. When the .NET framework the Visual Studio
    ''' version needs is missing, errKind tells which, the problem is recorded for every project
    ''' and Nothing is returned.
    ''' </summary>
    Public Function StartConverterProcess(ByVal projectIds As ArrayList, ByVal handle As Integer, ByVal version As VisualStudioVersionEnum, ByVal command As String, ByRef errKind As ProblemTypes) As Process
        Try
            If Not IsDotNetFrameworkInstalledForVersion(version) Then
                ' VS2012 and every later or unknown version are reported as a missing 4.5
                ' framework.
                Select Case version
                    Case VisualStudioVersionEnum.VS2003
                        errKind = ProblemTypes.Net_Framework_11_Not_Found
                    Case VisualStudioVersionEnum.VS2005
                        errKind = ProblemTypes.Net_Framework_20_Not_Found
                    Case VisualStudioVersionEnum.VS2008
                        errKind = ProblemTypes.Net_Framework_35_Not_Found
                    Case VisualStudioVersionEnum.VS2010
                        errKind = ProblemTypes.Net_Framework_40_Not_Found
                    Case Else
                        errKind = ProblemTypes.Net_Framework_45_Not_Found
                End Select
                ' Each project in the batch gets the same problem row, so every one shows why it
                ' was not converted.
                For Each id As Integer In projectIds
                    ModDatabaseCommon.InsertProjectProblem(id, errKind)
                Next
                Return Nothing
            End If

            ' The messages the process sends to the window wait for its answer.
            SentMessageTarget.Attach(New IntPtr(handle))

            ' One worker for each Visual Studio version, named as the console converter names them.
            Dim workerNumber As String = "8"
            ' The default "8" covers VS2017 and any version not listed; VS2003 maps to the
            ' unnumbered worker, vbtocsexe.exe.
            Select Case version
                Case VisualStudioVersionEnum.VS2003 : workerNumber = ""
                Case VisualStudioVersionEnum.VS2005 : workerNumber = "2"
                Case VisualStudioVersionEnum.VS2008 : workerNumber = "3"
                Case VisualStudioVersionEnum.VS2010 : workerNumber = "4"
                Case VisualStudioVersionEnum.VS2012 : workerNumber = "5"
                Case VisualStudioVersionEnum.VS2013 : workerNumber = "6"
                Case VisualStudioVersionEnum.VS2015 : workerNumber = "7"
            End Select
            Dim startInfo As New ProcessStartInfo(ModCommon.ApplicationStartupPath() & "vbtocsexe" & workerNumber & ".exe")
            startInfo.CreateNoWindow = True
            startInfo.UseShellExecute = False
            ' The arguments are the command, the window handle, then each project id, separated by
            ' spaces: command "Convert", handle 1234 and ids 5 and 7 give "Convert 1234 5 7".
            startInfo.Arguments = command & " " & handle
            For Each id As Integer In projectIds
                startInfo.Arguments &= " " & id
            Next
            ' Returns the running process; if starting it fails, the error is reported and Nothing
            ' is returned. errKind is set only when a framework is missing.
            Return Process.Start(startInfo)

        Catch ex As Exception
            HandleException(ex)
            Return Nothing
        End Try
    End Function

    ' Run exe's to recompile targets from current source
    Public Sub CompileExecutables()
        Try

            Dim f As New frmCompileExecutables
            f.Show()

        Catch ex As Exception
            HandleException(ex)

        End Try
    End Sub

    ' True if is a valid key
    ''' <summary>
    ''' The online key check: the KeyCheckUrl setting of the program's .config file when it is set,
    ''' else the maker's page.
    ''' </summary>
    Private Function KeyCheckUrl() As String
        Dim url As String = System.Configuration.ConfigurationManager.AppSettings("KeyCheckUrl")
        ' A blank or whitespace setting counts as unset.
        If url Is Nothing OrElse url.Trim = "" Then Return "http://keys.lornerex.example/CheckKey.aspx"
        Return url.Trim
    End Function

    Public Function ValidateKey(ByVal key As String, ByRef style As String, ByRef type As String, ByRef dt As DateTime) As Boolean
        ' The online answer comes first, and the local check runs only when the download gives "";
        ' the ByRef style, type and dt return what the key encodes.
        Dim result As Boolean = False

        ' try to get the right signature from the online database
        Dim name As String = DownloadString(KeyCheckUrl() & "?code=" & key)
        ' An empty reply, whether from a failure or an empty page, switches to the local key
        ' check, which fills style, type and a date text.
        If name = "" Then
            ' then try with what we have locally
            Dim name2 As String = ""
            result = ModKeyGenerator.CheckKey(key, style, type, name2)

            ' For the NEW style the date text is parsed exactly with the pattern mmddyy under the
            ' invariant culture; text that does not parse makes the key invalid even when CheckKey
            ' passed it.
            If style.ToUpper = "NEW" Then
                Dim success As Boolean = False
                Try
                    dt = DateTime.ParseExact(name2, "mmddyy", System.Globalization.CultureInfo.InvariantCulture)
                    success = True
                Catch ex As Exception

                End Try
                If Not success Then result = False
            End If

            Return result
        End If

        ' The online reply is flag,style,type,date and more; only flag 1 means valid, and at least
        ' four fields are needed. Example: "1,NEW,X,010203" gives True with style NEW and type X.
        ' Any other reply falls through to False and leaves style, type and dt untouched.
        If name.Trim Like "1,*" OrElse name.Trim Like "0,*" Then
            Dim x() As String = Split(name, ",")
            If x.Length > 3 Then
                If x(0) = "1" Then
                    result = True
                End If
                style = x(1).Trim
                type = x(2).Trim

                If style.ToUpper = "NEW" Then
                    Dim y As Object = x(3).Trim
                    Dim success As Boolean = False
                    Try
                        dt = DateTime.ParseExact(y, "mmddyy", System.Globalization.CultureInfo.InvariantCulture)
                        success = True
                    Catch ex As Exception

                    End Try
                    If Not success Then result = False

                End If

                Return result

            End If

        End If

    End Function

    Public Function SetDiagnosticsBaseFileName() As String
        Try
            Dim myDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
            ' Like "*\" tests for a trailing backslash, so exactly one separator joins the folder
            ' and the base name.
            If Not myDir Like "*\" Then
                myDir &= "\"
            End If
            ' The base name has no extension; it is stored in the settings as well as returned,
            ' and "" comes back if anything fails.
            Dim result As String = myDir & "LorneRexDiag"

            ApplicationSettings.DiagnosticsBaseFileName = result
            Return result

        Catch ex As Exception
            HandleException(ex)
            Return ""

        End Try


    End Function

    ' Opens the program's help at its table of contents, as the main window's help menu does
    Public Sub ShowHelp()
        Try
            Help.ShowHelp(Form.ActiveForm, StringTable.ahu(2089391696), HelpNavigator.TableOfContents)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Module
