' Keeps one shared OLE DB connection, either to a configured server or to a local database file
' copied from a template, and prepares a fixed set of parameterized commands on it. Each small
' wrapper method fills one command's parameters and runs it. TryOpenConnection must run first: it
' creates SharedConnection, sets SqlPrefix, and then builds every prepared command against that
' connection. Writes go through ExecuteCommandWithRetry, which reconnects and re-prepares when the
' connection is lost and retries briefly on a busy error, then hands any remaining exception to
' ErrorLogger.xp instead of throwing. Query helpers such as QueryCount, LookupId and
' RunQueryToHashtable catch their own errors and return 0 or Nothing. When LogToFile is set,
' free-text statements and queries are written to a per-process file and passed on through
' VisualStudioVersions.akq instead of running on the connection.
Imports System.Data.OleDb
Imports System.Threading
Imports System.IO
Imports System.Xml
Public Module DataAccess
    ''' <summary>
    ''' Prepended to the text of the DeleteRecord, SetStatus, ClearFlag, RemoveItem and UpdateLevel
    ''' commands when PrepareCommands builds them. CreateConnection replaces it when AllowDrop is
    ''' set, and TryOpenConnection calls CreateConnection before PrepareCommands, so the new prefix
    ''' is in place before those five commands are built. Any later change has no effect until the
    ''' next PrepareCommands.
    ''' </summary>
    Public SqlPrefix As String = StringResources.ahu(730049448)
    ''' <summary>
    ''' These are the two fixed connection strings that SelectConnectionString chooses between when
    ''' AllowDrop is set. The local-file route uses BuildConnectionString instead.
    ''' </summary>
    Private PrimaryConnectionString As String = StringResources.ahu(730049465)
    Private AlternateConnectionString As String = StringResources.ahu(730049494)

    ''' <summary>
    ''' Every prepared command is bound to this connection. TryOpenConnection replaces it with a new
    ''' open connection on each call, including the reconnects made by the retry loops, so code must
    ''' read this field again instead of keeping an older reference.
    ''' </summary>
    Public SharedConnection As OleDb.OleDbConnection

    Private SqlServerConnection As SqlClient.SqlConnection
    ''' <summary>
    ''' AppendLogLine writes through this writer. It must be assigned before AppendLogLine is
    ''' called, or the write ends in that method's catch.
    ''' </summary>
    Private LogWriter As StreamWriter
    ''' <summary>
    ''' Passed as the first argument to VisualStudioVersions.akq right after ForwardCommand or
    ''' ForwardQuery writes its request file.
    ''' </summary>
    Public NativeHandle As IntPtr
    ''' <summary>
    ''' When True, WriteLog and GetTable hand their SQL to ForwardCommand or ForwardQuery instead of
    ''' running it on SharedConnection.
    ''' </summary>
    Public LogToFile As Boolean = False
    Public DefaultName As String = StringResources.ahu(730049348)

    ''' <summary>
    ''' Counts the busy retries made by ExecuteCommandWithRetry across all calls. This module only
    ''' increments it and never resets it, and ExecuteTextWithRetry does not add to it.
    ''' </summary>
    Public RetryCount As Integer
    ''' <summary>
    ''' Assigned to the CommandTimeout of every command built here. The Object value 0 is converted
    ''' to the Integer property, and a timeout of 0 makes a command wait without limit.
    ''' </summary>
    Private CommandTimeoutValue As Object = 0

    ''' <summary>
    ''' GetConnection opens this connection once and returns it on every later call. It is separate
    ''' from SharedConnection: none of the prepared commands use it, and CloseConnection leaves it
    ''' open.
    ''' </summary>
    Private CachedConnection As OleDbConnection
    ''' <summary>
    ''' These module-wide prepared commands are rebuilt by each PrepareCommands. Each wrapper method
    ''' writes its values into the shared command object and then executes it, so two threads
    ''' calling the same wrapper at once could run with each other's values. Calls must therefore be
    ''' serialized.
    ''' </summary>
    Private LogCommand As OleDbCommand
    Private DeleteRecordCommand As OleDbCommand
    Private UpdatePairCommand As OleDbCommand
    Private UpdateTextCommand As OleDbCommand
    Private SetStatusCommand As OleDbCommand
    Private ClearFlagCommand As OleDbCommand
    Private RemoveItemCommand As OleDbCommand
    Private QueryCountCommand As OleDbCommand
    Private QueryValueCommand As OleDbCommand
    Private QueryTotalCommand As OleDbCommand
    Private QueryPairCommand As OleDbCommand
    Private InsertNoteCommand As OleDbCommand
    Private InsertMeasurementCommand As OleDbCommand
    Private InsertEntryCommand As OleDbCommand
    Private UpdateLinkCommand As OleDbCommand
    Private InsertDetailCommand As OleDbCommand
    Private InsertRecordCommand As OleDbCommand
    Private InsertTagCommand As OleDbCommand
    Private InsertItemCommand As OleDbCommand
    Private FindNameCommand As OleDbCommand
    Private InsertNameCommand As OleDbCommand
    Private IdentityCommand As OleDbCommand
    Private CountByNameCommand As OleDbCommand
    Private InsertProfileCommand As OleDbCommand
    Private UpdateStateCommand As OleDbCommand
    Private UpdateLevelCommand As OleDbCommand
    Private LoadTripleCommand As OleDbCommand
    Private LoadNamesCommand As OleDbCommand
    Private LoadCodesCommand As OleDbCommand
    Private LoadDetailsCommand As OleDbCommand
    Private CheckExistsCommand As OleDbCommand
    Private InsertFullRecordCommand As OleDbCommand
    Private InsertSummaryCommand As OleDbCommand
    ''' <summary>
    ''' Maps a name to the id that LookupId found or created for it. Keys compare by exact string
    ''' equality, so names that differ only in case are cached separately. Entries last for the life
    ''' of the process, across reconnects.
    ''' </summary>
    Private NameIdCache As New Hashtable
    ''' <summary>
    ''' Closes SharedConnection if one exists and leaves CachedConnection open. The prepared
    ''' commands still point at the closed connection until TryOpenConnection rebuilds them. A
    ''' failure to close is shown in a message box and not rethrown.
    ''' </summary>
    Public Sub CloseConnection()
        Try
            If Not SharedConnection Is Nothing Then
                SharedConnection.Close()
            End If
        Catch ex As Exception
            MsgBox(StringResources.ahu(730049189) & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns a lazily opened connection that is reused on every later call. On the first call,
    ''' AllowDrop picks one of the configured connection strings; otherwise the local data file is
    ''' created from the template if needed and a file connection string is built. Later calls
    ''' return the same object without checking whether it is still open. Unlike CreateConnection,
    ''' this path leaves SqlPrefix unchanged.
    ''' </summary>
    Function GetConnection() As OleDbConnection
        If CachedConnection Is Nothing Then
            CachedConnection = New OleDbConnection
            If AppState.AllowDrop Then
                CachedConnection.ConnectionString = SelectConnectionString()
            Else
                Dim dataPath = GetDataFilePath()
                VisualStudioVersions.alb(dataPath)
                ' The template is copied only when the file is missing, so this step never
                ' replaces an existing database.
                If Not File.Exists(dataPath) Then
                    CopyTemplateDatabase(dataPath)
                End If
                CachedConnection.ConnectionString = BuildConnectionString()
            End If
            CachedConnection.Open()
        End If
        Return CachedConnection
    End Function

    ''' <summary>
    ''' Builds and opens a fresh connection on every call; TryOpenConnection stores the result in
    ''' SharedConnection. Open throws if the database cannot be reached, and that exception passes
    ''' to the caller.
    ''' </summary>
    Function CreateConnection() As OleDbConnection
        Dim con As New OleDbConnection
        If AppState.AllowDrop Then
            con.ConnectionString = SelectConnectionString()
            ' Switches SqlPrefix in the AllowDrop case. PrepareCommands, which TryOpenConnection
            ' runs right after this, reads the new value when it builds the five prefixed
            ' commands.
            SqlPrefix = StringResources.ahu(730049158)
        Else
            Dim dataPath = GetDataFilePath()
            VisualStudioVersions.alb(dataPath)
            ' CopyTemplateDatabase only shows a message when the copy fails, so in that case the
            ' Open below is the step that throws.
            If Not File.Exists(dataPath) Then
                CopyTemplateDatabase(dataPath)
            End If
            con.ConnectionString() = BuildConnectionString()
        End If

        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' Places the data file path between two fixed fragments, so the connection always targets the
    ''' file that GetDataFilePath returns at call time.
    ''' </summary>
    Function BuildConnectionString() As String
        Return StringResources.ahu(730049169) & GetDataFilePath() & StringResources.ahu(730049253)
    End Function

    ''' <summary>
    ''' ConfirmOverwrite selects the primary string, and otherwise the alternate one is used. Both
    ''' are set once when the module's fields initialize.
    ''' </summary>
    Function SelectConnectionString() As String
        If AppState.ConfirmOverwrite Then
            Return PrimaryConnectionString
        Else
            Return AlternateConnectionString
        End If
    End Function

    ''' <summary>
    ''' The file name is appended directly, with no separator added, so the folder must end with a
    ''' path separator. For example, a folder of C:\Data\ gives C:\Data\ followed by the file name,
    ''' while C:\Data would run the folder and file names together. An empty ExportFolder falls back
    ''' to the folder returned by VisualStudioVersions.ala.
    ''' </summary>
    Function GetDataFilePath() As String
        If AppState.ExportFolder = String.Empty Then
            Return VisualStudioVersions.ala() & StringResources.ahu(730003423)
        Else
            Return AppState.ExportFolder & StringResources.ahu(730003423)
        End If
    End Function

    ''' <summary>
    ''' Copies the template database from the application's startup folder to targetPath. File.Copy
    ''' without the overwrite flag throws if the target already exists, which is why both callers
    ''' check File.Exists first. Any failure is shown in a message box and swallowed.
    ''' </summary>
    Private Sub CopyTemplateDatabase(ByVal targetPath As String)
        Try
            Dim templatePath As String
            templatePath = Application.StartupPath & StringResources.ahu(730049068)
            System.IO.File.Copy(templatePath, targetPath)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new SharedConnection and then prepares every command against it. The order matters:
    ''' the commands capture the connection and SqlPrefix when they are built, and Prepare needs an
    ''' open connection. Returns False after showing the error if either step throws; if
    ''' CreateConnection was the step that failed, SharedConnection keeps its previous value.
    ''' </summary>
    Function TryOpenConnection() As Boolean
        Try
            SharedConnection = CreateConnection()
            PrepareCommands()
            Return True
        Catch ex As Exception
            MsgBox(StringResources.ahu(730049073) & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds each prepared command on SharedConnection. The OLE DB provider binds parameters by
    ''' position, not by name, so the order of the Parameters.Add calls must match the placeholders
    ''' in each command text, and the wrappers fill them by index in that same order. Every text
    ''' parameter gets a maximum size and every parameter a starting value before Prepare, because
    ''' preparing a command needs a size for each variable-length parameter.
    ''' </summary>
    Private Sub PrepareCommands()
        LogCommand = New OleDbCommand(StringResources.ahu(730049042) _
            , SharedConnection)
        ' Eight parameters that InsertLog fills in the same order as its arguments: four integers,
        ' two texts, one integer, then one text.
        LogCommand.CommandTimeout = CommandTimeoutValue
        LogCommand.Parameters.Add(StringResources.ahu(730049015), OleDbType.Integer)
        LogCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        LogCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        LogCommand.Parameters.Add(StringResources.ahu(730048831), OleDbType.Integer)
        LogCommand.Parameters.Add(StringResources.ahu(730048777), OleDbType.VarChar, 65535)
        LogCommand.Parameters.Add(StringResources.ahu(730048796), OleDbType.VarChar, 65535)
        LogCommand.Parameters.Add(StringResources.ahu(730048864), OleDbType.Integer)
        LogCommand.Parameters.Add(StringResources.ahu(730048880), OleDbType.VarChar, 65535)

        LogCommand.Parameters(0).Value = 0
        LogCommand.Parameters(1).Value = 0
        LogCommand.Parameters(2).Value = 0
        LogCommand.Parameters(3).Value = 0
        LogCommand.Parameters(4).Value = String.Empty
        LogCommand.Parameters(5).Value = String.Empty
        LogCommand.Parameters(6).Value = 0
        LogCommand.Parameters(7).Value = String.Empty

        LogCommand.Prepare()

        ' One of the five commands whose text starts with SqlPrefix, so its text depends on the
        ' prefix in force when this runs.
        DeleteRecordCommand = New OleDbCommand(SqlPrefix & StringResources.ahu(730048839) _
            , SharedConnection)
        DeleteRecordCommand.CommandTimeout = CommandTimeoutValue
        DeleteRecordCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)

        DeleteRecordCommand.Parameters(0).Value = 0

        DeleteRecordCommand.Prepare()

        ' Parameter 0 holds the value and parameter 1 the id, which is why UpdatePair writes its
        ' value argument to index 0 and its id to index 1.
        UpdatePairCommand = New OleDbCommand(StringResources.ahu(730048703) _
            , SharedConnection)
        UpdatePairCommand.CommandTimeout = CommandTimeoutValue
        UpdatePairCommand.Parameters.Add(StringResources.ahu(729965873), OleDbType.Integer)
        UpdatePairCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)

        UpdatePairCommand.Parameters(0).Value = 0
        UpdatePairCommand.Parameters(1).Value = 0

        UpdatePairCommand.Prepare()

        UpdateTextCommand = New OleDbCommand(StringResources.ahu(730048741) _
            , SharedConnection)
        UpdateTextCommand.CommandTimeout = CommandTimeoutValue
        ' A text parameter limited to 255 characters; UpdateText places its text here, before the
        ' id.
        UpdateTextCommand.Parameters.Add(StringResources.ahu(729957680), OleDbType.VarChar, 255)
        UpdateTextCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        UpdateTextCommand.Parameters(0).Value = String.Empty
        UpdateTextCommand.Parameters(1).Value = 0

        UpdateTextCommand.Prepare()

        SetStatusCommand = New OleDbCommand(SqlPrefix & StringResources.ahu(730048553) _
            , SharedConnection)
        SetStatusCommand.CommandTimeout = CommandTimeoutValue
        SetStatusCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        SetStatusCommand.Parameters(0).Value = 0
        SetStatusCommand.Prepare()

        ClearFlagCommand = New OleDbCommand(SqlPrefix & StringResources.ahu(730048538) _
            , SharedConnection)
        ClearFlagCommand.CommandTimeout = CommandTimeoutValue
        ClearFlagCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        ClearFlagCommand.Parameters(0).Value = 0
        ClearFlagCommand.Prepare()

        RemoveItemCommand = New OleDbCommand(SqlPrefix & StringResources.ahu(730048628) _
            , SharedConnection)
        RemoveItemCommand.CommandTimeout = CommandTimeoutValue
        RemoveItemCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        RemoveItemCommand.Parameters(0).Value = 0
        RemoveItemCommand.Prepare()

        ' The QueryCount, QueryValue and QueryTotal commands each take one integer. Their results
        ' are read through ReadIntOrZero, so the first column must be a 32-bit integer.
        QueryCountCommand = New OleDbCommand(StringResources.ahu(730050468) _
            , SharedConnection)
        QueryCountCommand.CommandTimeout = CommandTimeoutValue
        QueryCountCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        QueryCountCommand.Parameters(0).Value = 0
        QueryCountCommand.Prepare()

        QueryValueCommand = New OleDbCommand(StringResources.ahu(730050543) _
            , SharedConnection)
        QueryValueCommand.CommandTimeout = CommandTimeoutValue
        QueryValueCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        QueryValueCommand.Parameters(0).Value = 0
        QueryValueCommand.Prepare()

        QueryTotalCommand = New OleDbCommand(StringResources.ahu(730050347) _
            , SharedConnection)
        QueryTotalCommand.CommandTimeout = CommandTimeoutValue
        QueryTotalCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        QueryTotalCommand.Parameters(0).Value = 0
        QueryTotalCommand.Prepare()

        QueryPairCommand = New OleDbCommand(StringResources.ahu(730050217) _
            , SharedConnection)
        QueryPairCommand.CommandTimeout = CommandTimeoutValue
        QueryPairCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        QueryPairCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        QueryPairCommand.Parameters(0).Value = 0
        QueryPairCommand.Parameters(1).Value = 0
        QueryPairCommand.Prepare()

        InsertNoteCommand = New OleDbCommand(StringResources.ahu(730050104) _
            , SharedConnection)
        InsertNoteCommand.CommandTimeout = CommandTimeoutValue
        InsertNoteCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertNoteCommand.Parameters.Add(StringResources.ahu(730050115), OleDbType.Integer)
        InsertNoteCommand.Parameters.Add(StringResources.ahu(729986927), OleDbType.VarChar, 65535)
        InsertNoteCommand.Parameters(0).Value = 0
        InsertNoteCommand.Parameters(1).Value = 0
        InsertNoteCommand.Parameters(2).Value = String.Empty
        InsertNoteCommand.Prepare()

        ' Parameter order is amount, date, id. InsertMeasurement replaces the starting date with
        ' Now on each call.
        InsertMeasurementCommand = New OleDbCommand(StringResources.ahu(730050135) _
            , SharedConnection)
        InsertMeasurementCommand.CommandTimeout = CommandTimeoutValue
        InsertMeasurementCommand.Parameters.Add(StringResources.ahu(729954466), OleDbType.Double)
        InsertMeasurementCommand.Parameters.Add(StringResources.ahu(730050019), OleDbType.Date)
        InsertMeasurementCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertMeasurementCommand.Parameters(0).Value = 0
        InsertMeasurementCommand.Parameters(1).Value = Now
        InsertMeasurementCommand.Parameters(2).Value = 0
        InsertMeasurementCommand.Prepare()

        InsertEntryCommand = New OleDbCommand(StringResources.ahu(730049995) _
            , SharedConnection)
        InsertEntryCommand.CommandTimeout = CommandTimeoutValue
        InsertEntryCommand.Parameters.Add(StringResources.ahu(730035628), OleDbType.VarChar, 255)
        InsertEntryCommand.Parameters.Add(StringResources.ahu(729990869), OleDbType.VarChar, 255)
        InsertEntryCommand.Parameters.Add(StringResources.ahu(730035636), OleDbType.VarChar, 255)
        InsertEntryCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertEntryCommand.Parameters(0).Value = String.Empty
        InsertEntryCommand.Parameters(1).Value = String.Empty
        InsertEntryCommand.Parameters(2).Value = String.Empty
        InsertEntryCommand.Parameters(3).Value = 0
        InsertEntryCommand.Prepare()

        UpdateLinkCommand = New OleDbCommand(StringResources.ahu(730049902) _
            , SharedConnection)
        UpdateLinkCommand.CommandTimeout = CommandTimeoutValue
        UpdateLinkCommand.Parameters.Add(StringResources.ahu(729965982), OleDbType.Integer)
        UpdateLinkCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        UpdateLinkCommand.Parameters(0).Value = 0
        UpdateLinkCommand.Parameters(1).Value = 0
        UpdateLinkCommand.Prepare()

        ' Nine parameters: six integers, a Double, then two integers. InsertDetail puts its ninth
        ' argument at index 7 and its id argument at index 8.
        InsertDetailCommand = New OleDbCommand(StringResources.ahu(730049878) _
            , SharedConnection)
        InsertDetailCommand.CommandTimeout = CommandTimeoutValue
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729965982), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729966050), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729966070), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729994738), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729994721), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729963316), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(729966041), OleDbType.Double)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(730049551), OleDbType.Integer)
        InsertDetailCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertDetailCommand.Parameters(0).Value = 0
        InsertDetailCommand.Parameters(1).Value = 0
        InsertDetailCommand.Parameters(2).Value = 0
        InsertDetailCommand.Parameters(3).Value = 0
        InsertDetailCommand.Parameters(4).Value = 0
        InsertDetailCommand.Parameters(5).Value = 0
        InsertDetailCommand.Parameters(6).Value = 0
        InsertDetailCommand.Parameters(7).Value = 0
        InsertDetailCommand.Parameters(8).Value = 0
        InsertDetailCommand.Prepare()

        ' The same first seven parameters as InsertDetailCommand, but with one final integer
        ' instead of two; InsertRecord puts its id there.
        InsertRecordCommand = New OleDbCommand(StringResources.ahu(730049564) _
            , SharedConnection)
        InsertRecordCommand.CommandTimeout = CommandTimeoutValue
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729965982), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729966050), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729966070), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729994738), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729994721), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729963316), OleDbType.Integer)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(729966041), OleDbType.Double)
        InsertRecordCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)

        InsertRecordCommand.Parameters(0).Value = 0
        InsertRecordCommand.Parameters(1).Value = 0
        InsertRecordCommand.Parameters(2).Value = 0
        InsertRecordCommand.Parameters(3).Value = 0
        InsertRecordCommand.Parameters(4).Value = 0
        InsertRecordCommand.Parameters(5).Value = 0
        InsertRecordCommand.Parameters(6).Value = 0
        InsertRecordCommand.Parameters(7).Value = 0
        InsertRecordCommand.Prepare()

        InsertTagCommand = New OleDbCommand(StringResources.ahu(730043360) _
            , SharedConnection)
        InsertTagCommand.CommandTimeout = CommandTimeoutValue
        InsertTagCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertTagCommand.Parameters.Add(StringResources.ahu(730050115), OleDbType.Integer)
        InsertTagCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        InsertTagCommand.Parameters.Add(StringResources.ahu(729986927), OleDbType.VarChar, 65535)

        InsertTagCommand.Parameters(0).Value = 0
        InsertTagCommand.Parameters(1).Value = 0
        InsertTagCommand.Parameters(2).Value = 0
        InsertTagCommand.Parameters(3).Value = String.Empty
        InsertTagCommand.Prepare()

        InsertItemCommand = New OleDbCommand(StringResources.ahu(730043137) _
            , SharedConnection)
        InsertItemCommand.CommandTimeout = CommandTimeoutValue
        InsertItemCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertItemCommand.Parameters.Add(StringResources.ahu(730050115), OleDbType.Integer)
        InsertItemCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        InsertItemCommand.Parameters.Add(StringResources.ahu(730048831), OleDbType.Integer)
        InsertItemCommand.Parameters.Add(StringResources.ahu(729981749), OleDbType.VarChar, 65535)
        InsertItemCommand.Parameters.Add(StringResources.ahu(729986927), OleDbType.VarChar, 65535)

        InsertItemCommand.Parameters(0).Value = 0
        InsertItemCommand.Parameters(1).Value = 0
        InsertItemCommand.Parameters(2).Value = 0
        InsertItemCommand.Parameters(3).Value = 0
        InsertItemCommand.Parameters(4).Value = String.Empty
        InsertItemCommand.Parameters(5).Value = String.Empty
        InsertItemCommand.Prepare()

        ' FindNameCommand and InsertNameCommand share one 255-character name parameter. LookupId
        ' runs the first, and runs the second only when the first returns no rows.
        FindNameCommand = New OleDbCommand(StringResources.ahu(730043019) _
            , SharedConnection)
        FindNameCommand.CommandTimeout = CommandTimeoutValue
        FindNameCommand.Parameters.Add(StringResources.ahu(730043134), OleDbType.VarChar, 255)
        FindNameCommand.Parameters(0).Value = String.Empty
        FindNameCommand.Prepare()

        InsertNameCommand = New OleDbCommand(StringResources.ahu(730043075) _
            , SharedConnection)
        InsertNameCommand.CommandTimeout = CommandTimeoutValue
        InsertNameCommand.Parameters.Add(StringResources.ahu(730043134), OleDbType.VarChar, 255)
        InsertNameCommand.Parameters(0).Value = String.Empty
        InsertNameCommand.Prepare()

        ' Has no parameters. LastId runs it right after InsertNameCommand, on the same connection,
        ' and reads its first column.
        IdentityCommand = New OleDbCommand(StringResources.ahu(730042935) _
            , SharedConnection)
        IdentityCommand.CommandTimeout = CommandTimeoutValue
        IdentityCommand.Prepare()

        CountByNameCommand = New OleDbCommand(StringResources.ahu(730042911) _
            , SharedConnection)
        CountByNameCommand.CommandTimeout = CommandTimeoutValue
        ' The text parameter is 500 characters long when AllowDrop is set and 65535 otherwise. IIf
        ' returns an Object, which is converted to the Integer size.
        CountByNameCommand.Parameters.Add(StringResources.ahu(729957691), OleDbType.VarChar, IIf(AppState.AllowDrop, 500, 65535))

        CountByNameCommand.Parameters(0).Value = String.Empty
        CountByNameCommand.Prepare()

        InsertProfileCommand = New OleDbCommand(StringResources.ahu(730042996) _
            , SharedConnection)
        InsertProfileCommand.CommandTimeout = CommandTimeoutValue
        InsertProfileCommand.Parameters.Add(StringResources.ahu(729957691), OleDbType.VarChar, 65535)
        InsertProfileCommand.Parameters.Add(StringResources.ahu(729944822), OleDbType.VarChar, 255)
        InsertProfileCommand.Parameters.Add(StringResources.ahu(730042773), OleDbType.VarChar, 255)
        InsertProfileCommand.Parameters.Add(StringResources.ahu(730035636), OleDbType.VarChar, 255)

        InsertProfileCommand.Parameters(0).Value = String.Empty
        InsertProfileCommand.Parameters(1).Value = String.Empty
        InsertProfileCommand.Parameters(2).Value = String.Empty
        InsertProfileCommand.Parameters(3).Value = String.Empty
        InsertProfileCommand.Prepare()

        UpdateStateCommand = New OleDbCommand(StringResources.ahu(730042848) _
            , SharedConnection)
        UpdateStateCommand.CommandTimeout = CommandTimeoutValue
        UpdateStateCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        UpdateStateCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        UpdateStateCommand.Parameters(0).Value = 0
        UpdateStateCommand.Parameters(1).Value = 0
        UpdateStateCommand.Prepare()

        ' The fifth SqlPrefix command. It takes id, then value, in the same order as
        ' UpdateStateCommand.
        UpdateLevelCommand = New OleDbCommand(SqlPrefix & StringResources.ahu(730042657) _
            , SharedConnection)
        UpdateLevelCommand.CommandTimeout = CommandTimeoutValue
        UpdateLevelCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        UpdateLevelCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        UpdateLevelCommand.Parameters(0).Value = 0
        UpdateLevelCommand.Parameters(1).Value = 0
        UpdateLevelCommand.Prepare()

        ' LoadTriple, LoadNames, LoadCodes, LoadDetails and CheckExists each read one row for a
        ' single integer key. The column order of each command must match the indexes its wrapper
        ' reads.
        LoadTripleCommand = New OleDbCommand(StringResources.ahu(730042734) _
            , SharedConnection)
        LoadTripleCommand.CommandTimeout = CommandTimeoutValue
        LoadTripleCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        LoadTripleCommand.Parameters(0).Value = 0
        LoadTripleCommand.Prepare()

        LoadNamesCommand = New OleDbCommand(StringResources.ahu(730042546) _
            , SharedConnection)
        LoadNamesCommand.CommandTimeout = CommandTimeoutValue
        LoadNamesCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        LoadNamesCommand.Parameters(0).Value = 0
        LoadNamesCommand.Prepare()

        LoadCodesCommand = New OleDbCommand(StringResources.ahu(730042571) _
            , SharedConnection)
        LoadCodesCommand.CommandTimeout = CommandTimeoutValue
        LoadCodesCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        LoadCodesCommand.Parameters(0).Value = 0
        LoadCodesCommand.Prepare()

        LoadDetailsCommand = New OleDbCommand(StringResources.ahu(730042428) _
            , SharedConnection)
        LoadDetailsCommand.CommandTimeout = CommandTimeoutValue
        LoadDetailsCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        LoadDetailsCommand.Parameters(0).Value = 0
        LoadDetailsCommand.Prepare()

        CheckExistsCommand = New OleDbCommand(StringResources.ahu(730044332) _
            , SharedConnection)
        CheckExistsCommand.CommandTimeout = CommandTimeoutValue
        CheckExistsCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        CheckExistsCommand.Parameters(0).Value = 0
        CheckExistsCommand.Prepare()

        ' Seventeen parameters that InsertFullRecord fills in argument order: eleven integers, one
        ' text of 50 characters and five texts of 65535 characters.
        InsertFullRecordCommand = New OleDbCommand(StringResources.ahu(730044309) _
            , SharedConnection)
        InsertFullRecordCommand.CommandTimeout = CommandTimeoutValue
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730044060), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(729954638), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730044154), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730044149), OleDbType.VarChar, 50)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730044123), OleDbType.VarChar, 65535)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730043947), OleDbType.VarChar, 65535)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730043940), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048831), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048864), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048880), OleDbType.VarChar, 65535)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048777), OleDbType.VarChar, 65535)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730048796), OleDbType.VarChar, 65535)

        ' The last three integers are added after the text fields; InsertFullRecord fills them
        ' from x15, x16 and x17 as indexes 14 to 16.
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730043956), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730043929), OleDbType.Integer)
        InsertFullRecordCommand.Parameters.Add(StringResources.ahu(730044001), OleDbType.Integer)

        InsertFullRecordCommand.Parameters(0).Value = 0
        InsertFullRecordCommand.Parameters(1).Value = 0
        InsertFullRecordCommand.Parameters(2).Value = 0
        InsertFullRecordCommand.Parameters(3).Value = 0
        InsertFullRecordCommand.Parameters(4).Value = 0
        InsertFullRecordCommand.Parameters(5).Value = String.Empty
        InsertFullRecordCommand.Parameters(6).Value = String.Empty
        InsertFullRecordCommand.Parameters(7).Value = String.Empty
        InsertFullRecordCommand.Parameters(8).Value = 0
        InsertFullRecordCommand.Parameters(9).Value = 0
        InsertFullRecordCommand.Parameters(10).Value = 0
        InsertFullRecordCommand.Parameters(11).Value = String.Empty
        InsertFullRecordCommand.Parameters(12).Value = String.Empty
        InsertFullRecordCommand.Parameters(13).Value = String.Empty

        InsertFullRecordCommand.Parameters(14).Value = 0
        InsertFullRecordCommand.Parameters(15).Value = 0
        InsertFullRecordCommand.Parameters(16).Value = 0

        InsertFullRecordCommand.Prepare()

        ' Nine parameters for InsertSummary, in its argument order: three integers, a 50-character
        ' text, two long texts, two integers and a long text.
        InsertSummaryCommand = New OleDbCommand(StringResources.ahu(730044017) _
            , SharedConnection)
        InsertSummaryCommand.CommandTimeout = CommandTimeoutValue
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730048815), OleDbType.Integer)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730048988), OleDbType.Integer)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730044154), OleDbType.Integer)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730044149), OleDbType.VarChar, 50)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730044123), OleDbType.VarChar, 65535)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730043947), OleDbType.VarChar, 65535)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730043940), OleDbType.Integer)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730048831), OleDbType.Integer)
        InsertSummaryCommand.Parameters.Add(StringResources.ahu(730036178), OleDbType.VarChar, 65535)

        InsertSummaryCommand.Parameters(0).Value = 0
        InsertSummaryCommand.Parameters(1).Value = 0
        InsertSummaryCommand.Parameters(2).Value = 0
        InsertSummaryCommand.Parameters(3).Value = String.Empty
        InsertSummaryCommand.Parameters(4).Value = String.Empty
        InsertSummaryCommand.Parameters(5).Value = String.Empty
        InsertSummaryCommand.Parameters(6).Value = 0
        InsertSummaryCommand.Parameters(7).Value = 0
        InsertSummaryCommand.Parameters(8).Value = String.Empty
        InsertSummaryCommand.Prepare()
    End Sub


    ''' <summary>
    ''' Writes one row through LogCommand, mapping the eight arguments to parameters 0 to 7 in
    ''' order. Failures are handled inside ExecuteCommandWithRetry and are not rethrown to the
    ''' caller.
    ''' </summary>
    Sub InsertLog(ByVal x1 As Integer _
           , ByVal x2 As Integer _
           , ByVal x3 As Integer _
           , ByVal x4 As Integer _
           , ByVal text1 As String _
           , ByVal text2 As String _
           , ByVal x7 As Integer _
           , ByVal text3 As String)

        LogCommand.Parameters(0).Value = x1
        LogCommand.Parameters(1).Value = x2
        LogCommand.Parameters(2).Value = x3
        LogCommand.Parameters(3).Value = x4
        LogCommand.Parameters(4).Value = text1
        LogCommand.Parameters(5).Value = text2
        LogCommand.Parameters(6).Value = x7
        LogCommand.Parameters(7).Value = text3

        ExecuteCommandWithRetry(LogCommand)

    End Sub

    ''' <summary>
    ''' Runs a prepared non-query and retries two kinds of failure, which IsConnectionLost and
    ''' IsBusyException recognise from the exception text. A lost connection leads to a close, a
    ''' full TryOpenConnection and a rebind of this command; a busy error waits 10 ms. Each kind has
    ''' its own counter, so at most 50 retries of each (101 executions in all) happen before the
    ''' exception goes to ErrorLogger.xp. The method then returns normally, so the caller cannot
    ''' tell success from failure.
    ''' </summary>
    Sub ExecuteCommandWithRetry(ByVal command As OleDbCommand)
        Dim busyAttempts As Integer = 0
        Dim reconnectAttempts As Integer = 0

        Do
            Try
                command.ExecuteNonQuery()
                Exit Do
            Catch ex As Exception
                If IsConnectionLost(ex) Then
                    CloseConnection()
                    TryOpenConnection()
                    ' TryOpenConnection stores new prepared commands in the module fields, but
                    ' this local still refers to the old object. It is pointed at the new
                    ' connection here so it can be retried with its current parameter values.
                    command.Connection = SharedConnection
                    ' The counter rises before the test, so the 51st lost-connection failure falls
                    ' through to the busy check instead of retrying.
                    reconnectAttempts = reconnectAttempts + 1
                    If reconnectAttempts <= 50 Then
                        Continue Do
                    End If
                End If
                ' Reached on a non-connection error, or once the reconnect retries are used up. A
                ' busy error is retried after 10 ms, up to 50 times, which is about half a second
                ' of waiting in total.
                If IsBusyException(ex) Then
                    busyAttempts = busyAttempts + 1
                    Thread.Sleep(10)
                    RetryCount = RetryCount + 1
                    NoOp(command.CommandText)
                    If busyAttempts <= 50 Then
                        Continue Do
                    End If

                End If
                ' Any other error, or one that has used up its retries, ends the attempt without
                ' rethrowing.
                ErrorLogger.xp(ex)
                Exit Do
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Does not use DeleteRecordCommand. It appends the number, as decimal digits, to a fixed
    ''' statement text and sends the result through WriteLog, so it follows the LogToFile routing;
    ''' for example, 42 gives the fixed text followed by 42.
    ''' </summary>
    Public Sub DeleteByNumber(ByVal number As Integer)
        WriteLog(StringResources.ahu(730043864) & number)
    End Sub

    ''' <summary>
    ''' The single-parameter wrappers put the id in parameter 0 and let ExecuteCommandWithRetry run
    ''' the command, so errors are retried or passed on as described there.
    ''' </summary>
    Public Sub DeleteRecord(ByVal id As Integer)
        DeleteRecordCommand.Parameters(0).Value = id
        ExecuteCommandWithRetry(DeleteRecordCommand)
    End Sub

    ''' <summary>
    ''' Writes value to index 0 and id to index 1, the reverse of the argument order, to match the
    ''' command's parameter order.
    ''' </summary>
    Public Sub UpdatePair(ByVal id As Integer, ByVal value As Integer)
        UpdatePairCommand.Parameters(0).Value = value
        UpdatePairCommand.Parameters(1).Value = id
        ExecuteCommandWithRetry(UpdatePairCommand)
    End Sub

    ''' <summary>
    ''' Uses the same reversed layout as UpdatePair: text at index 0 and id at index 1, with the
    ''' text limited to 255 characters by the parameter size.
    ''' </summary>
    Public Sub UpdateText(ByVal id As Integer, ByVal text As String)
        UpdateTextCommand.Parameters(0).Value = text
        UpdateTextCommand.Parameters(1).Value = id
        ExecuteCommandWithRetry(UpdateTextCommand)
    End Sub

    ''' <summary>
    ''' SetStatus, ClearFlag and RemoveItem each run one of the SqlPrefix commands with only the id.
    ''' </summary>
    Public Sub SetStatus(ByVal id As Integer)
        SetStatusCommand.Parameters(0).Value = id
        ExecuteCommandWithRetry(SetStatusCommand)
    End Sub

    Public Sub ClearFlag(ByVal id As Integer)
        ClearFlagCommand.Parameters(0).Value = id
        ExecuteCommandWithRetry(ClearFlagCommand)
    End Sub


    Public Sub RemoveItem(ByVal id As Integer)
        RemoveItemCommand.Parameters(0).Value = id
        ExecuteCommandWithRetry(RemoveItemCommand)
    End Sub

    ''' <summary>
    ''' Reads the first column of the first row as an integer. With no row, ReadIntOrZero throws and
    ''' the catch returns 0, so a missing row and a stored 0 look the same to the caller. Unlike the
    ''' write methods, this makes no retry on a lost connection.
    ''' </summary>
    Public Function QueryCount(ByVal id As Integer) As Integer
        Try
            QueryCountCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = QueryCountCommand.ExecuteReader
            reader.Read()
            Dim result = ReadIntOrZero(reader, 0)
            reader.Close()
            Return result
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as QueryCount, on QueryValueCommand: it returns 0 for no row, a
    ''' null value or any error.
    ''' </summary>
    Public Function QueryValue(ByVal id As Integer) As Integer
        Try
            QueryValueCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = QueryValueCommand.ExecuteReader
            reader.Read()
            Dim result = ReadIntOrZero(reader, 0)
            reader.Close()
            Return result
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as QueryCount, on QueryTotalCommand.
    ''' </summary>
    Public Function QueryTotal(ByVal id As Integer) As Integer
        Try
            QueryTotalCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = QueryTotalCommand.ExecuteReader
            reader.Read()
            Dim result = ReadIntOrZero(reader, 0)
            reader.Close()

            Return result
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A two-key form of QueryCount: id goes to index 0 and secondId to index 1.
    ''' </summary>
    Public Function QueryPair(ByVal id As Integer, ByVal secondId As Integer) As Integer
        Try
            QueryPairCommand.Parameters(0).Value = id
            QueryPairCommand.Parameters(1).Value = secondId
            Dim reader As OleDbDataReader = QueryPairCommand.ExecuteReader
            reader.Read()
            Dim result = ReadIntOrZero(reader, 0)
            reader.Close()
            Return result
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills four ByRef outputs from the first row. With no row, ReadStringOrEmpty and
    ''' ReadBoolOrFalse check HasRows and return empty strings and False without throwing. If a read
    ''' throws, for example on a column of another type, outputs assigned before that point keep
    ''' their new values, and the rest keep whatever the caller passed in.
    ''' </summary>
    Public Sub LoadDetails(ByVal id As Integer, ByRef text1 As String, ByRef text2 As String, ByRef text3 As String, ByRef flag As Boolean)
        Try
            LoadDetailsCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = LoadDetailsCommand.ExecuteReader
            reader.Read()
            text1 = ReadStringOrEmpty(reader, 0)
            text2 = ReadStringOrEmpty(reader, 1)
            text3 = ReadStringOrEmpty(reader, 2)
            flag = ReadBoolOrFalse(reader, 3)
            reader.Close()
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameters follow the argument order: id, secondId, text.
    ''' </summary>
    Public Sub InsertNote(ByVal id As Integer, ByVal secondId As Integer, ByVal text As String)
        InsertNoteCommand.Parameters(0).Value = id
        InsertNoteCommand.Parameters(1).Value = secondId
        InsertNoteCommand.Parameters(2).Value = text
        ExecuteCommandWithRetry(InsertNoteCommand)
    End Sub

    ''' <summary>
    ''' The time is taken with Now on each call, so it records when the row was sent rather than a
    ''' value from the caller. Amount goes first, the time second and the id last.
    ''' </summary>
    Public Sub InsertMeasurement(ByVal id As Integer, ByVal amount As Double)
        InsertMeasurementCommand.Parameters(0).Value = amount
        InsertMeasurementCommand.Parameters(1).Value = Now
        InsertMeasurementCommand.Parameters(2).Value = id
        ExecuteCommandWithRetry(InsertMeasurementCommand)
    End Sub

    ''' <summary>
    ''' The three texts fill indexes 0 to 2 and the id goes last; each text is limited to 255
    ''' characters by its parameter size.
    ''' </summary>
    Public Sub InsertEntry(ByVal id As Integer, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String)
        InsertEntryCommand.Parameters(0).Value = text1
        InsertEntryCommand.Parameters(1).Value = text2
        InsertEntryCommand.Parameters(2).Value = text3
        InsertEntryCommand.Parameters(3).Value = id
        ExecuteCommandWithRetry(InsertEntryCommand)
    End Sub

    ''' <summary>
    ''' linkId goes to index 0 and id to index 1, so the value comes before the key again.
    ''' </summary>
    Public Sub UpdateLink(ByVal id As Integer, ByVal linkId As Integer)
        UpdateLinkCommand.Parameters(0).Value = linkId
        UpdateLinkCommand.Parameters(1).Value = id
        ExecuteCommandWithRetry(UpdateLinkCommand)
    End Sub

    ''' <summary>
    ''' The last two arguments are swapped on the way in: x9 fills index 7 and id fills index 8. For
    ''' example, InsertDetail(1, 2, 3, 4, 5, 6, 0.5, 10, 20) binds 20 before 10 in the parameter
    ''' list.
    ''' </summary>
    Public Sub InsertDetail(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal x4 As Integer, ByVal x5 As Integer, ByVal x6 As Integer, ByVal amount As Double, ByVal id As Integer, ByVal x9 As Integer)
        InsertDetailCommand.Parameters(0).Value = x1
        InsertDetailCommand.Parameters(1).Value = x2
        InsertDetailCommand.Parameters(2).Value = x3
        InsertDetailCommand.Parameters(3).Value = x4
        InsertDetailCommand.Parameters(4).Value = x5
        InsertDetailCommand.Parameters(5).Value = x6
        InsertDetailCommand.Parameters(6).Value = amount
        InsertDetailCommand.Parameters(7).Value = x9
        InsertDetailCommand.Parameters(8).Value = id
        ExecuteCommandWithRetry(InsertDetailCommand)
    End Sub

    ''' <summary>
    ''' Eight parameters in argument order, with id last at index 7.
    ''' </summary>
    Public Sub InsertRecord(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal x4 As Integer, ByVal x5 As Integer, ByVal x6 As Integer, ByVal amount As Double, ByVal id As Integer)
        InsertRecordCommand.Parameters(0).Value = x1
        InsertRecordCommand.Parameters(1).Value = x2
        InsertRecordCommand.Parameters(2).Value = x3
        InsertRecordCommand.Parameters(3).Value = x4
        InsertRecordCommand.Parameters(4).Value = x5
        InsertRecordCommand.Parameters(5).Value = x6
        InsertRecordCommand.Parameters(6).Value = amount
        InsertRecordCommand.Parameters(7).Value = id
        ExecuteCommandWithRetry(InsertRecordCommand)
    End Sub

    ''' <summary>
    ''' Parameters follow the argument order: three integers, then the text.
    ''' </summary>
    Public Sub InsertTag(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal text As String)
        InsertTagCommand.Parameters(0).Value = x1
        InsertTagCommand.Parameters(1).Value = x2
        InsertTagCommand.Parameters(2).Value = x3
        InsertTagCommand.Parameters(3).Value = text
        ExecuteCommandWithRetry(InsertTagCommand)
    End Sub

    ''' <summary>
    ''' Parameters follow the argument order: four integers, then two texts of up to 65535
    ''' characters.
    ''' </summary>
    Public Sub InsertItem(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal x4 As Integer, ByVal text1 As String, ByVal text2 As String)
        InsertItemCommand.Parameters(0).Value = x1
        InsertItemCommand.Parameters(1).Value = x2
        InsertItemCommand.Parameters(2).Value = x3
        InsertItemCommand.Parameters(3).Value = x4
        InsertItemCommand.Parameters(4).Value = text1
        InsertItemCommand.Parameters(5).Value = text2
        ExecuteCommandWithRetry(InsertItemCommand)
    End Sub

    ''' <summary>
    ''' Copies x1 to x17 into indexes 0 to 16 in order and runs the command through
    ''' ExecuteCommandWithRetry.
    ''' </summary>
    Public Sub InsertFullRecord(ByVal x1 As Integer _
                     , ByVal x2 As Integer _
                     , ByVal x3 As Integer _
                     , ByVal x4 As Integer _
                     , ByVal x5 As Integer _
                     , ByVal x6 As String _
                     , ByVal x7 As String _
                     , ByVal x8 As String _
                     , ByVal x9 As Boolean _
                     , ByVal x10 As Integer _
                     , ByVal x11 As Integer _
                     , ByVal x12 As String _
                     , ByVal x13 As String _
                     , ByVal x14 As String _
                     , ByVal x15 As Integer _
                     , ByVal x16 As Integer _
                     , ByVal x17 As Integer)
        InsertFullRecordCommand.Parameters(0).Value = x1
        InsertFullRecordCommand.Parameters(1).Value = x2
        InsertFullRecordCommand.Parameters(2).Value = x3
        InsertFullRecordCommand.Parameters(3).Value = x4
        InsertFullRecordCommand.Parameters(4).Value = x5
        InsertFullRecordCommand.Parameters(5).Value = x6
        InsertFullRecordCommand.Parameters(6).Value = x7
        InsertFullRecordCommand.Parameters(7).Value = x8
        InsertFullRecordCommand.Parameters(8).Value = x9
        InsertFullRecordCommand.Parameters(9).Value = x10
        InsertFullRecordCommand.Parameters(10).Value = x11
        InsertFullRecordCommand.Parameters(11).Value = x12
        InsertFullRecordCommand.Parameters(12).Value = x13
        InsertFullRecordCommand.Parameters(13).Value = x14
        InsertFullRecordCommand.Parameters(14).Value = x15
        InsertFullRecordCommand.Parameters(15).Value = x16
        InsertFullRecordCommand.Parameters(16).Value = x17

        ExecuteCommandWithRetry(InsertFullRecordCommand)
    End Sub

    ''' <summary>
    ''' The argument names skip numbers, but the arguments fill indexes 0 to 8 strictly in the order
    ''' listed: x4 goes to index 3, x6 to index 4 and x13 to index 8.
    ''' </summary>
    Sub InsertSummary(ByVal x1 As Integer _
           , ByVal x2 As Integer _
           , ByVal x3 As Integer _
           , ByVal x4 As String _
           , ByVal x6 As String _
           , ByVal x7 As String _
           , ByVal x9 As Boolean _
           , ByVal x12 As Integer _
           , ByVal x13 As String)
        InsertSummaryCommand.Parameters(0).Value = x1
        InsertSummaryCommand.Parameters(1).Value = x2
        InsertSummaryCommand.Parameters(2).Value = x3
        InsertSummaryCommand.Parameters(3).Value = x4
        InsertSummaryCommand.Parameters(4).Value = x6
        InsertSummaryCommand.Parameters(5).Value = x7
        InsertSummaryCommand.Parameters(6).Value = x9
        InsertSummaryCommand.Parameters(7).Value = x12
        InsertSummaryCommand.Parameters(8).Value = x13
        ExecuteCommandWithRetry(InsertSummaryCommand)
    End Sub
    ''' <summary>
    ''' Returns the id for a name, creating a row when the name is new. The cache is tried first;
    ''' otherwise FindNameCommand looks the name up, and when it returns no rows InsertNameCommand
    ''' adds the name and LastId reads the new id. Both paths cache the result. Returns 0, without
    ''' caching it, before PrepareCommands has run, when name is Nothing (Hashtable.Contains rejects
    ''' a null key), or on any database error.
    ''' </summary>
    Function LookupId(ByVal name As String) As Integer
        Try
            If NameIdCache.Contains(name) Then
                Return NameIdCache(name)
            Else
                If FindNameCommand Is Nothing Then Return 0
                FindNameCommand.Parameters(0).Value = name
                Dim reader As OleDbDataReader = FindNameCommand.ExecuteReader
                ' When the name is absent, the reader is closed and control falls through to the
                ' insert below; when it is found, the method returns directly.
                If Not reader.HasRows Then
                    reader.Close()
                Else
                    reader.Read()
                    Dim foundId = reader.GetInt32(0)
                    reader.Close()
                    ' Checked again before Add because Hashtable.Add throws on a key that is
                    ' already present.
                    If Not NameIdCache.Contains(name) Then
                        NameIdCache.Add(name, foundId)
                    End If
                    Return foundId
                End If
                InsertNameCommand.Parameters(0).Value = name
                ' Runs without the retry wrapper, so a lost connection here ends in the catch and
                ' the method returns 0.
                InsertNameCommand.ExecuteNonQuery()
                ' LastId is called right after the insert, on the same SharedConnection, and its
                ' value is cached as this name's id.
                Dim newId As Integer = LastId()
                If Not NameIdCache.Contains(name) Then
                    NameIdCache.Add(name, newId)
                End If
                Return newId
            End If
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the first column of IdentityCommand's single result row. GetValue returns an Object
    ''' that is converted to Integer on assignment, so a wider numeric type fits as long as its
    ''' value is within Integer range. There is no try block, so errors reach the caller; LookupId
    ''' catches them.
    ''' </summary>
    Public Function LastId() As Integer
        Dim reader As OleDbDataReader = IdentityCommand.ExecuteReader
        reader.Read()
        Dim result As Integer = reader.GetValue(0)
        reader.Close()
        Return result
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as an integer, or 0 when the query returns no
    ''' rows. Only lost connections are retried, up to 50 times; each retry uses the
    ''' CountByNameCommand field, which TryOpenConnection has replaced with a command on the new
    ''' connection. Any other error, or a 51st lost connection, exits the loop, and the function
    ''' then returns its default value of 0.
    ''' </summary>
    Public Function CountByName(ByVal name As String) As Integer
        Dim reconnectAttempts As Integer = 0

        Do
            Try
                CountByNameCommand.Parameters(0).Value = name
                Dim reader As OleDbDataReader = CountByNameCommand.ExecuteReader
                If Not reader.HasRows Then
                    reader.Close()
                    Return 0
                End If
                reader.Read()
                Dim result As Integer = reader.GetInt32(0)
                reader.Close()
                Return result
            Catch ex As Exception
                If IsConnectionLost(ex) Then
                    CloseConnection()
                    TryOpenConnection()
                    reconnectAttempts = reconnectAttempts + 1
                    If reconnectAttempts <= 50 Then
                        Continue Do
                    End If
                End If
                ErrorLogger.xp(ex)
                Exit Do
            End Try
        Loop

    End Function

    Sub InsertProfile(ByVal x1 As String _
           , ByVal x2 As String _
           , ByVal x3 As String _
           , ByVal x4 As String)
        InsertProfileCommand.Parameters(0).Value = x1
        InsertProfileCommand.Parameters(1).Value = x2
        InsertProfileCommand.Parameters(2).Value = x3
        InsertProfileCommand.Parameters(3).Value = x4

        ExecuteCommandWithRetry(InsertProfileCommand)

    End Sub

    Public Sub UpdateState(ByVal id As Integer, ByVal value As Integer)
        UpdateStateCommand.Parameters(0).Value = id
        UpdateStateCommand.Parameters(1).Value = value
        ExecuteCommandWithRetry(UpdateStateCommand)
    End Sub

    Public Sub UpdateLevel(ByVal id As Integer, ByVal value As Integer)
        UpdateLevelCommand.Parameters(0).Value = id
        UpdateLevelCommand.Parameters(1).Value = value
        ExecuteCommandWithRetry(UpdateLevelCommand)
    End Sub

    ''' <summary>
    ''' Reads three integers from the first row into the ByRef outputs. With no row, the first
    ''' ReadIntOrZero call throws, so all three outputs keep the values the caller passed in.
    ''' </summary>
    Public Sub LoadTriple(ByVal x1 As Integer _
                  , ByRef x2 As Integer _
                  , ByRef x3 As Integer _
                  , ByRef x4 As Integer)
        Try
            LoadTripleCommand.Parameters(0).Value = x1
            Dim reader As OleDbDataReader = LoadTripleCommand.ExecuteReader
            reader.Read()
            x2 = ReadIntOrZero(reader, 0)
            x3 = ReadIntOrZero(reader, 1)
            x4 = ReadIntOrZero(reader, 2)
            reader.Close()
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no row, both outputs become empty strings because ReadStringOrEmpty checks HasRows
    ''' before reading.
    ''' </summary>
    Public Sub LoadNames(ByVal id As Integer, ByRef text1 As String, ByRef text2 As String)
        Try
            LoadNamesCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = LoadNamesCommand.ExecuteReader
            reader.Read()
            text1 = ReadStringOrEmpty(reader, 0)
            text2 = ReadStringOrEmpty(reader, 1)
            reader.Close()
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as LoadNames, but on LoadCodesCommand.
    ''' </summary>
    Public Sub LoadCodes(ByVal id As Integer, ByRef text1 As String, ByRef text2 As String)
        Try
            LoadCodesCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = LoadCodesCommand.ExecuteReader
            reader.Read()
            text1 = ReadStringOrEmpty(reader, 0)
            text2 = ReadStringOrEmpty(reader, 1)
            reader.Close()
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' GetInt32 performs no conversion, so the column must already be a 32-bit integer; any other
    ''' type throws InvalidCastException. Without a current row, as after Read on an empty result,
    ''' the reader is closed and IsDBNull throws. The callers' catch then logs the error and returns 0.
    ''' </summary>
    Private Function ReadIntOrZero(ByVal reader As OleDbDataReader, ByVal index As Integer) As Integer
        If Not reader.HasRows Then
            reader.Close()
        End If
        If reader.IsDBNull(index) Then
            Return 0
        End If
        Return reader.GetInt32(index)
    End Function

    ''' <summary>
    ''' Tests HasRows before Read, so an empty result returns 0 without going through
    ''' ReadIntOrZero's throwing path. The catch has no Return, so after an error the function
    ''' returns its default value, also 0.
    ''' </summary>
    Public Function CheckExists(ByVal id As Integer) As Integer
        Try
            CheckExistsCommand.Parameters(0).Value = id
            Dim reader As OleDbDataReader = CheckExistsCommand.ExecuteReader
            If Not reader.HasRows Then
                reader.Close()
                Return 0
            End If
            reader.Read()
            Dim result = ReadIntOrZero(reader, 0)
            reader.Close()
            Return result
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads the first row of a query built from tableName and id into a Hashtable keyed by column
    ''' name, with typed values. The id is appended as decimal digits; for example, 7 gives the
    ''' first fixed text, the table name, the second fixed text and then 7. Returns Nothing when
    ''' there is no row or on any error.
    ''' </summary>
    Public Function RunQueryToHashtable(ByVal tableName As String, ByVal id As Integer) As Hashtable
        Try
            Dim sql, columnName As String
            sql = StringResources.ahu(730043702) & tableName & StringResources.ahu(730043673) & id
            Dim command As New OleDbCommand(sql, SharedConnection)
            command.CommandTimeout = CommandTimeoutValue
            ' Waits one second, once, if the shared connection reports that it is executing; the
            ' state is not checked again.
            If SharedConnection.State = ConnectionState.Executing Then
                Thread.Sleep(1000)
            End If
            Dim reader As OleDbDataReader
            Dim attempts As Integer = 0
            ' Makes up to 25 executions, sleeping one second after each of the first 24 failures.
            ' The 25th failure is rethrown to the outer catch, which returns Nothing. Any
            ' exception is retried here, not only busy or lost-connection errors.
            Do
                Try
                    reader = command.ExecuteReader
                    Exit Do
                Catch ex As Exception
                    attempts = attempts + 1
                    If attempts < 25 Then
                        Thread.Sleep(1000)
                        Continue Do
                    Else
                        Throw ex
                    End If
                End Try
            Loop

            If reader Is Nothing Then Return Nothing
            If Not reader.HasRows Then
                reader.Close()
                Return Nothing
            End If
            ' Only the first row is read; any further rows are ignored.
            reader.Read()
            Dim values As New Hashtable
            Dim value As Object
            For index = 0 To reader.FieldCount - 1
                columnName = reader.GetName(index)
                Try
                    ' The provider's type name is uppercased and compared with fixed names to
                    ' choose a typed getter. Depending on the branch, nulls become 0, an empty
                    ' string, False or 0.0.
                    Dim typeName = reader.GetDataTypeName(index).ToUpper
                    If typeName = StringResources.ahu(730043752) Then
                        If reader.IsDBNull(index) Then
                            value = 0
                        Else
                            value = reader.GetInt32(index)
                        End If
                    ElseIf typeName = StringResources.ahu(730043768) OrElse typeName = StringResources.ahu(730043714) OrElse typeName = StringResources.ahu(730043560) Then
                        If reader.IsDBNull(index) Then
                            value = String.Empty
                        Else
                            value = reader.GetString(index)
                        End If
                    ElseIf typeName = StringResources.ahu(730043571) Then
                        If reader.IsDBNull(index) Then
                            value = False
                        Else
                            value = reader.GetBoolean(index)
                        End If
                    ElseIf typeName = StringResources.ahu(730043521) Then
                        If reader.IsDBNull(index) Then
                            value = 0.0
                        Else
                            value = reader.GetDouble(index)
                        End If
                    ElseIf typeName = StringResources.ahu(730043537) Then
                        ' This branch has no null check. GetDateTime on a null throws, the catch
                        ' below then calls GetValue, and the column is stored as DBNull.Value.
                        value = reader.GetDateTime(index)
                    Else
                        value = reader.GetValue(index)
                    End If
                Catch
                    ' This fallback handles any getter failure, such as a type mismatch; the
                    ' stored value is then whatever GetValue returns.
                    value = reader.GetValue(index)
                End Try
                ' Hashtable.Add throws on a repeated column name, which sends the whole call to
                ' the outer catch and makes it return Nothing.
                values.Add(columnName, value)
            Next
            reader.Close()
            Return values
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends a statement either to the file route or straight to SharedConnection, depending on
    ''' LogToFile at each call. Neither route returns a result or rethrows an error.
    ''' </summary>
    Public Sub WriteLog(ByVal text As String)
        If LogToFile Then
            ForwardCommand(text)
        Else
            ExecuteTextWithRetry(text, SharedConnection)
        End If
    End Sub

    ''' <summary>
    ''' Writes the statement to a file named from the process id, in the folder returned by
    ''' VisualStudioVersions.ala, then calls VisualStudioVersions.akq with NativeHandle, the code
    ''' 23492 and the process id. The StreamWriter replaces any earlier content, so each call leaves
    ''' only its own text in the file, and ForwardQuery writes to the same file name. Errors go to
    ''' ErrorLogger.xp and are not rethrown.
    ''' </summary>
    Private Sub ForwardCommand(ByVal text As String)
        Try
            Dim processId As Integer
            processId = Process.GetCurrentProcess.Id
            Dim path As String
            path = VisualStudioVersions.ala() & processId & StringResources.ahu(730043623)
            Dim writer As New StreamWriter(path)
            writer.Write(text)
            writer.Close()
            VisualStudioVersions.akq(NativeHandle, 23492, processId, 0)
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The query counterpart of ForwardCommand: it writes the text to the same request file, calls
    ''' akq with 23493, then reads a second file for the same process id and loads it as XML into a
    ''' DataSet. The response is read right after akq returns, so it must exist by then. If it is
    ''' missing, the FileNotFoundException branch runs the query directly on SharedConnection
    ''' instead.
    ''' </summary>
    Private Function ForwardQuery(ByVal text As String) As System.Data.DataTable
        Try
            Dim processId As Integer
            processId = Process.GetCurrentProcess.Id
            Dim path As String
            path = VisualStudioVersions.ala() & processId & StringResources.ahu(730043623)
            Dim writer As New StreamWriter(path)
            writer.Write(text)
            writer.Close()
            VisualStudioVersions.akq(NativeHandle, 23493, processId, 0)
            Dim content As String
            path = VisualStudioVersions.ala() & processId & StringResources.ahu(730043644)
            Dim reader As New StreamReader(path)
            content = reader.ReadToEnd
            reader.Close()
            Dim dataSet As New System.Data.DataSet
            Dim settings As New XmlReaderSettings()
            ' While the response XML is parsed, DTDs are refused and no external resources are
            ' resolved.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using xmlReader As XmlReader = XmlReader.Create(path, settings)
                dataSet.ReadXml(xmlReader)
            End Using
            ' Only the first table is returned. A response with no tables makes this index throw,
            ' and the general catch then returns Nothing.
            Return dataSet.Tables(0)
        Catch ex As FileNotFoundException
            Return QueryTable(text, SharedConnection)
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement on SharedConnection with the default command timeout and no error handling.
    ''' Exceptions go to the caller, and ExecuteTextWithRetry relies on them to decide whether to
    ''' retry.
    ''' </summary>
    Public Sub ExecuteText(ByVal text As String)
        Dim command As New OleDbCommand(text, SharedConnection)
        command.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Follows the same retry rules as ExecuteCommandWithRetry: up to 50 reconnects and 50 busy
    ''' waits of 10 ms, after which the error goes to ErrorLogger.xp. Each attempt builds a new
    ''' command through ExecuteText on the current SharedConnection, so a reconnect needs no
    ''' rebinding. RetryCount is left unchanged.
    ''' </summary>
    Public Sub ExecuteTextWithRetry(ByVal text As String, ByVal connection As OleDbConnection)
        Dim busyAttempts = 0, reconnectAttempts = 0
        Do
            Try
                ExecuteText(text)
                Exit Sub
            Catch ex As Exception
                If IsConnectionLost(ex) Then
                    CloseConnection()
                    TryOpenConnection()
                    reconnectAttempts = reconnectAttempts + 1
                    If reconnectAttempts <= 50 Then
                        Continue Do
                    End If
                End If
                If IsBusyException(ex) Then
                    busyAttempts = busyAttempts + 1
                    Thread.Sleep(10)
                    If busyAttempts <= 50 Then
                        Continue Do
                    End If
                End If
                ' When AllowDrop is set, the failing text and the exception are also shown in a
                ' critical message box, with the busy-attempt count in its title.
                If AppState.AllowDrop Then
                    MsgBox(text + StringResources.ahu(729957339) + ex.ToString, MsgBoxStyle.Critical, StringResources.ahu(730043594) & busyAttempts & StringResources.ahu(730043605))
                End If
                ErrorLogger.xp(ex)
                Exit Sub
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Runs a query through the file route when LogToFile is set, and directly otherwise; both
    ''' routes return Nothing on failure.
    ''' </summary>
    Public Function GetTable(ByVal text As String) As System.Data.DataTable
        If LogToFile Then
            Return ForwardQuery(text)
        Else
            Return QueryTable(text, SharedConnection)
        End If
    End Function

    ''' <summary>
    ''' Runs the query on the given connection and writes the result to path as XML under fixed
    ''' table and DataSet names; LoadRowsFromXml reads it back using the same DataSet name. If the
    ''' query fails, QueryTable returns Nothing and the loop throws, so the outer catch passes the
    ''' error to ErrorLogger.xp and no file is written.
    ''' </summary>
    Public Sub SaveTableToXml(ByVal text As String, ByVal path As String, ByVal connection As OleDbConnection)
        Try
            Dim table As System.Data.DataTable
            table = QueryTable(text, connection)
            For Each row As DataRow In table.Rows
                For column = 0 To table.Columns.Count - 1
                    ' Nulls are replaced before writing because WriteXml leaves out null columns,
                    ' which would drop fields from those rows. An empty string is tried first. A
                    ' column that cannot hold text, such as a numeric one, rejects it and gets 0
                    ' instead, and a column that accepts neither value makes the whole save fail.
                    If IsDBNull(row.Item(column)) Then
                        Try
                            row.Item(column) = String.Empty
                        Catch ex As Exception
                            row.Item(column) = 0
                        End Try

                    End If
                Next
            Next
            table.TableName = StringResources.ahu(730043424)
            Dim dataSet As New System.Data.DataSet(StringResources.ahu(730043443))
            dataSet.Tables.Add(table)
            ' WriteXml writes no schema here, so when LoadRowsFromXml reads the file back the
            ' column types are inferred and the values come back as strings.
            dataSet.WriteXml(path)
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows of the first table in an XML file. A missing file, or a file with no
    ''' tables, yields an empty row collection from a new table with no columns. A parse or read
    ''' error returns Nothing, so callers must handle both cases.
    ''' </summary>
    Public Function LoadRowsFromXml(ByVal path As String) As System.Data.DataRowCollection
        Try
            If Not File.Exists(path) Then
                Dim missingTable As New System.Data.DataTable
                Return missingTable.Rows
            End If
            Dim dataSet As New System.Data.DataSet(StringResources.ahu(730043443))
            Dim settings As New XmlReaderSettings()
            ' The file is parsed with the same restrictions as ForwardQuery: no DTD and no
            ' external resolution.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using xmlReader As XmlReader = XmlReader.Create(path, settings)
                dataSet.ReadXml(xmlReader)
            End Using
            If dataSet.Tables.Count = 0 Then
                Dim emptyTable As New System.Data.DataTable
                Return emptyTable.Rows
            Else
                Return dataSet.Tables(0).Rows
            End If
        Catch ex As Exception
            ErrorLogger.xp(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills a new DataTable from the query on the given connection, using the module's timeout. On
    ''' failure it shows the text and the error in a message box when AllowDrop is set, and returns
    ''' Nothing instead of rethrowing.
    ''' </summary>
    Public Function QueryTable(ByVal text As String, ByVal connection As OleDbConnection) As System.Data.DataTable
        Try
            Dim command As OleDbCommand
            command = New OleDbCommand(text, connection)
            command.CommandTimeout = CommandTimeoutValue
            command.CommandType = CommandType.Text
            Dim adapter As OleDbDataAdapter
            adapter = New OleDbDataAdapter(command)
            Dim table As System.Data.DataTable
            table = New System.Data.DataTable
            adapter.Fill(table)
            Return table
        Catch ex As Exception
            If AppState.AllowDrop Then
                MsgBox(StringResources.ahu(730043404) & text & StringResources.ahu(729954243) & ex.ToString)
            End If
            ErrorLogger.xp(ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes one line through LogWriter and flushes right away, so each line reaches the file
    ''' without waiting for the writer to close. Any failure, including a writer set to Nothing,
    ''' goes to ErrorLogger.xp.
    ''' </summary>
    Private Sub AppendLogLine(ByVal text As String)
        Try
            LogWriter.WriteLine(text)
            LogWriter.Flush()
        Catch ex As Exception
            ErrorLogger.xp(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ReadIntOrZero, this returns an empty string, instead of throwing, for a reader with
    ''' no rows; it does the same for a null column. GetString does not convert, so a non-text
    ''' column throws InvalidCastException to the caller.
    ''' </summary>
    Public Function ReadStringOrEmpty(ByVal reader As OleDbDataReader, ByVal index As Integer) As String
        If Not reader.HasRows Then
            Return String.Empty
        ElseIf reader.IsDBNull(index) Then
            Return String.Empty
        Else
            Return reader.GetString(index)
        End If
    End Function

    ''' <summary>
    ''' Applies the same rules as ReadStringOrEmpty to Boolean columns: False for no rows or a null,
    ''' and InvalidCastException for a column of another type.
    ''' </summary>
    Public Function ReadBoolOrFalse(ByVal reader As OleDbDataReader, ByVal index As Integer) As Boolean
        If Not reader.HasRows Then
            Return False
        ElseIf reader.IsDBNull(index) Then
            Return False
        Else
            Return reader.GetBoolean(index)
        End If
    End Function

    ''' <summary>
    ''' The body is empty. ExecuteCommandWithRetry passes it the command text on each busy retry, so
    ''' anything placed here runs once per retry.
    ''' </summary>
    Public Sub NoOp(ByVal text As String)

    End Sub


    ''' <summary>
    ''' Looks for a fixed marker anywhere in the uppercased full exception text, which includes the
    ''' message, any inner exceptions and the stack trace. InStr returns a 1-based position, or 0
    ''' when the marker is absent, so any match counts. Only the exception text is uppercased, so
    ''' the test ignores case only when the marker itself is written in uppercase.
    ''' </summary>
    Public Function IsBusyException(ByVal ex As Exception) As Boolean
        If InStr(ex.ToString.ToUpper, StringResources.ahu(730043416)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Tests the full exception text against a Like pattern. Like must match the whole string, not
    ''' just part of it, so matching text inside a longer message needs wildcards in the pattern.
    ''' Under the default Option Compare Binary, the test is case-sensitive.
    ''' </summary>
    Public Function IsConnectionLost(ByVal ex As Exception) As Boolean
        If ex.ToString Like StringResources.ahu(730043499) Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
