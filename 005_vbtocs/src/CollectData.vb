''' <summary>
''' Builds the parameter string of a tracking event from the event, the program and the data
''' ModGetTrackerData gathered.
''' </summary>
Public Class CollectData

    Public ReadOnly POST As String = "POST"

    ''' <summary>
    ''' "name=value" pairs joined with "&amp;" (values URL-encoded when encode is set), the body of a
    ''' POST. A project adds its id, file name and number of VB lines.
    ''' </summary>
    Public Function GetParameterString(ByVal method As String, ByVal authorId As String, ByVal authorPassword As String,
                                       ByVal eventType As String, ByVal program As String, ByVal version As String,
                                       ByVal registrationCode As String, ByVal additionalInfo As String,
                                       ByVal project As Object, ByVal encode As Boolean) As String
        Try
            If Not ModGetTrackerData.DataInitialized Then ModGetTrackerData.InitializeData()
            Dim pairs As New List(Of String)
            AddPair(pairs, "author", authorId, encode)
            AddPair(pairs, "pwd", authorPassword, encode)
            AddPair(pairs, "event", eventType, encode)
            AddPair(pairs, "program", program, encode)
            AddPair(pairs, "version", version, encode)
            AddPair(pairs, "regcode", registrationCode, encode)
            AddPair(pairs, "info", additionalInfo, encode)
            AddPair(pairs, "os", ModGetTrackerData.OperatingSystemName, encode)
            AddPair(pairs, "runtime", ModGetTrackerData.RuntimeVersion, encode)
            AddPair(pairs, "frameworks", ModGetTrackerData.DotNetFrameworks, encode)
            AddPair(pairs, "vs", ModGetTrackerData.InstalledVisualStudioVersions, encode)
            AddPair(pairs, "culture", ModGetTrackerData.CultureName, encode)
            AddPair(pairs, "cpus", CStr(ModGetTrackerData.NbrProcessors), encode)
            AddPair(pairs, "installed", ModGetTrackerData.InstalledOn, encode)
            AddPair(pairs, "vblines", CStr(ModGetTrackerData.VBLinesConverted), encode)
            AddPair(pairs, "cslines", CStr(ModGetTrackerData.CSLinesConverted), encode)
            If project IsNot Nothing Then
                AddPair(pairs, "projectid", ProjectValue(project, "Id"), encode)
                AddPair(pairs, "project", ProjectValue(project, "FileName"), encode)
                AddPair(pairs, "projectvblines", ProjectValue(project, "NbrVBLines"), encode)
            End If
            Return String.Join("&", pairs.ToArray)
        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try
    End Function

    Private Sub AddPair(ByVal pairs As List(Of String), ByVal name As String, ByVal value As String, ByVal encode As Boolean)
        If value Is Nothing Then value = ""
        If encode Then value = Uri.EscapeDataString(value)
        pairs.Add(name & "=" & value)
    End Sub

    ''' <summary>
    ''' A member of the project object as text; "" when it has no such member.
    ''' </summary>
    Private Function ProjectValue(ByVal project As Object, ByVal memberName As String) As String
        Try
            Return CStr(CallByName(project, memberName, CallType.Get))
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
