''' <summary>
''' What a tracking event tells about this installation: the system the program runs on and the
''' program's use so far. InitializeData gathers it once at start; CollectData puts it into the
''' parameters of the event.
''' </summary>
Public Module ModGetTrackerData

    Public OperatingSystemName As String = ""
    Public RuntimeVersion As String = ""
    Public DotNetFrameworks As String = ""
    Public InstalledVisualStudioVersions As String = ""
    Public CultureName As String = ""
    Public NbrProcessors As Integer = 0
    Public InstalledOn As String = ""
    Public VBLinesConverted As Long = 0
    Public CSLinesConverted As Long = 0
    Public DataInitialized As Boolean = False

    ''' <summary>
    ''' Reads the stored settings and detects the installed .NET frameworks and Visual Studio
    ''' versions, then keeps what a tracking event reports.
    ''' </summary>
    Public Sub InitializeData()
        Try
            ApplicationSettings.LoadSettings()
            DetectDotNetFrameworkVersionsInstalled()
            DetectVisualStudioVersionsInstalled()

            OperatingSystemName = Environment.OSVersion.VersionString
            RuntimeVersion = Environment.Version.ToString
            CultureName = Globalization.CultureInfo.CurrentCulture.Name
            NbrProcessors = Environment.ProcessorCount

            Dim frameworks As New List(Of String)
            If DotNet11 Then frameworks.Add("1.1")
            If DotNet20 Then frameworks.Add("2.0")
            If DotNet35 Then frameworks.Add("3.5")
            If DotNet40 Then frameworks.Add("4.0")
            If DotNet45 Then frameworks.Add("4.5")
            If DotNet451 Then frameworks.Add("4.5.1")
            If DotNet453 Then frameworks.Add("4.5.3")
            DotNetFrameworks = String.Join(",", frameworks.ToArray)

            Dim versions As New List(Of String)
            For v As Integer = VisualStudioVersionEnum.VS2003 To VisualStudioVersionEnum.VS2017
                If VisualStudioPath(CType(v, VisualStudioVersionEnum)) <> "" Then
                    versions.Add(VisualStudioVersionToString(CType(v, VisualStudioVersionEnum)))
                End If
            Next
            InstalledVisualStudioVersions = String.Join(",", versions.ToArray)

            InstalledOn = ApplicationSettings.InstallationDate
            VBLinesConverted = ApplicationSettings.CumulativeVBLines
            CSLinesConverted = ApplicationSettings.CumulativeCSLines
            DataInitialized = True
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Module

''' <summary>
''' Kinds of tracking events.
''' </summary>
Public Enum TrackerMode
    AgreeToEula = 1
    InvalidRegistrationAttempt = 2
    Register = 3
    Usage = 4
    Uninstall = 5
    Conversion = 6
End Enum
