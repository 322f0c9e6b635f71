' Reports usage events such as EULA agreement, registration, usage, uninstall and conversion. Each
' event's TrackerMode becomes a short label, and CollectData builds a parameter string from it
' with the program name, version and registration code. When a file "__x.dat" sits beside the
' executable, Track saves that string as a uniquely named ".v" file under the util folder.
' Otherwise it posts the string to the tracking page at once. Track hands the mode to TrackThread
' through a module field, so that field must be set first.
Imports vbtocs.ModCommon
Imports vbtocs.PostData
Public Module Tracker
    Private Const LOG_TESTING As Boolean = False

    Public Const LORNEREX_URL As String = "http://www.tracker.example/d3.asp"
    Private Const EMAIL_ADDRESS As String = "someone%40mail.example"

    Private Const AUTHOR_ID As String = "YOUR_AUTHOR_ID"
    Private Const AUTHOR_PWD As String = "YOUR_AUTHOR_PASSWORD"



    ''' <summary>
    ''' Shared module state written by Track just before TrackThread reads it, so a later Track call
    ''' replaces the earlier mode.
    ''' </summary>
    Private currentTrackerMode As TrackerMode
    ''' <summary>
    ''' The returned label is the event type sent in the parameter string; an unlisted mode triggers
    ''' ShouldntGetHere and yields an empty label.
    ''' </summary>
    Public Function TrackerModeToString(ByVal tm As TrackerMode) As String
        Select Case tm
            Case TrackerMode.AgreeToEula : Return "eula"
            Case TrackerMode.InvalidRegistrationAttempt : Return "registration attempt"
            Case TrackerMode.Register : Return "register"
            Case TrackerMode.Usage : Return "usage"
            Case TrackerMode.Uninstall : Return "uninstall"
            Case TrackerMode.Conversion : Return "conversion"
            Case Else
                ShouldntGetHere()
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The project argument is passed through to CollectData only here, and Converted is the caller
    ''' that supplies it.
    ''' </summary>
    Public Sub WriteTrackerFiles(ByVal tm As TrackerMode, _
           Optional ByVal project As Object = Nothing)
        'write the tracking event to a file in the util folder

        'This collects all the info needed for a tracking event
        'such as agreeing to the EULA.
        'first, the type of the tracking event
        Dim sType As String = TrackerModeToString(tm)

        'second, the version of this program
        Dim sVersion As String = ModCommon.ProgramVersion

        Dim sRegCode As String = ApplicationSettings.RegistrationCode
        Dim additionalInfo As String = ""
        Dim ret As String
        Dim c As New CollectData
        c = New CollectData
        ret = c.GetParameterString(c.POST, AUTHOR_ID, AUTHOR_PWD, sType, ModCommon.Program, sVersion, sRegCode, additionalInfo, project, True)
        WriteTrackerFile(ret, "v")

    End Sub
    Private Sub WriteTrackerFile(ByVal parString As String, ByVal extension As String)
        Try
            ' A fresh GUID per call gives every event its own file, so queued events never
            ' overwrite one another.
            Dim fn As String = CommonApplicationDataPath() & "util\" & Guid.NewGuid.ToString & "." & extension
            CreateDirectoryIfNeeded(fn)
            WriteStringToFile(fn, parString)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Track(ByVal tm As TrackerMode)
        Try
            currentTrackerMode = tm
            ' The marker file switches the event from posting to queuing on disk, and then no
            ' project object is sent.
            If System.IO.File.Exists(Application.StartupPath & "\__x.dat") = True Then WriteTrackerFiles(tm) : Exit Sub
            TrackThread()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TrackThread()
        Try

            'Post the tracking event with the user ID and stats
            Dim c As New CollectData
            ' These are the same arguments WriteTrackerFiles passes, except that additionalInfo is
            ' empty and no project is included.
            Dim parString As String = c.GetParameterString( _
               c.POST, AUTHOR_ID, AUTHOR_PWD, _
               TrackerModeToString(currentTrackerMode), _
               ModCommon.Program, _
               ModCommon.ProgramVersion, _
               ApplicationSettings.RegistrationCode, _
               "", Nothing, True _
               )

            PostToLorneRex(parString)

        Catch ex As Exception
        End Try
    End Sub
    Public Sub Converted(ByVal proj As Object)
        Dim ret As String
        Dim c As New CollectData
        ret = c.GetParameterString( _
           c.POST, AUTHOR_ID, AUTHOR_PWD, "conversion", _
           ModCommon.Program, _
           ModCommon.ProgramVersion, _
           ApplicationSettings.RegistrationCode, _
           "", proj, True _
           )
        WriteTrackerFiles(TrackerMode.Conversion, proj)
    End Sub
    ''' <summary>
    ''' The tracking page: the TrackerUrl setting of the program's .config file when it is set,
    ''' otherwise LORNEREX_URL.
    ''' </summary>
    Private Function TrackerUrl() As String
        Dim url As String = System.Configuration.ConfigurationManager.AppSettings("TrackerUrl")
        ' A missing, empty or all-blank setting falls back to the built-in page.
        If url Is Nothing OrElse url.Trim = "" Then Return LORNEREX_URL
        Return url.Trim
    End Function
    Public Function PostToLorneRex(ByVal parString As String) As Boolean
        'return success
        Try
            Dim p As New PostData
            p.postCgi = TrackerUrl()
            p.PostMethod(parString)
            ' InStr gives 0 when the marker text is absent, so a reply of "OK" returns False,
            ' while any reply containing "SQL EXECUTED" returns True.
            If InStr(p.dataLine, "SQL EXECUTED") = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' Unlike Track, which swallows errors silently, failures here are reported through
            ' HandleException before returning False.
            HandleException(ex)
            Return False
        End Try
    End Function
    Private Sub InsertIntoParStrings(ByVal parString As String)
        Try
            Dim f As String = CommonApplicationDataPath() & Guid.NewGuid.ToString & ".par"
            Using sw As New System.IO.StreamWriter(f)
                sw.Write(SimpleEncrypt(parString))
            End Using
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
End Module
