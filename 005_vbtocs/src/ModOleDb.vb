''' <summary>
''' The program's database connection. The data is kept in vbtocs.mdb (Jet), made from the
''' template vbtocs.mdb.orig beside the program when missing, or in SQL Server when IsSqlServer is
''' set. A converter process started with a window handle can instead hand its SQL to that window
''' (ExecuteSqlRemotely), which runs it on the program's own connection.
''' </summary>
Public Module ModOleDb

    Public Const DATABASE_FILE_NAME As String = "vbtocs.mdb"
    Public Const DATABASE_TEMPLATE_FILE_NAME As String = "vbtocs.mdb.orig"

    Private Const VBTOCS_MSG_EXECSQL As Integer = 23492
    Private Const VBTOCS_MSG_EXECSQL_RETURN_DATATABLE As Integer = 23493
    Private Const VBTOCS_MSG_GET_ASSEMBLY_ID As Integer = 23494

    ''' <summary>
    ''' The open connection; Nothing before OpenDatabase and after CloseDatabase.
    ''' </summary>
    Public Con As OleDbConnection

    ''' <summary>
    ''' Connection used by SqlBulkCopy when the data is in SQL Server; Nothing with Access.
    ''' </summary>
    Public BulkCopyConnection As System.Data.SqlClient.SqlConnection

    ''' <summary>
    ''' Window of the program that started this converter process.
    ''' </summary>
    Public Handle As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' When set (and Handle is known), SQL is handed to the window at Handle instead of being run
    ''' here.
    ''' </summary>
    Public ExecuteSqlRemotely As Boolean = False

    Private ReadOnly m_Lock As New Object

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

#Region "Open and close"

    ''' <summary>
    ''' The data file: vbtocs.mdb in the DatabaseLocation folder, else in the application data
    ''' folder.
    ''' </summary>
    Public Function DatabaseFileName() As String
        Dim folder As String = ApplicationSettings.DatabaseLocation
        If folder Is Nothing OrElse folder.Trim = "" Then
            folder = CommonApplicationDataPath()
        End If
        Return IO.Path.Combine(folder.Trim, DATABASE_FILE_NAME)
    End Function

    Public Function DatabaseTemplateFileName() As String
        Return ApplicationStartupPath() & DATABASE_TEMPLATE_FILE_NAME
    End Function

    Public Function ConnectionString() As String
        If ApplicationSettings.IsSqlServer Then
            Return "Provider=SQLOLEDB;Data Source=" & SqlServerName() & ";Initial Catalog=vbtocs;Integrated Security=SSPI;"
        End If
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseFileName() & ";"
    End Function

    ''' <summary>
    ''' The local server, or the build host that holds the shared vbtocs database.
    ''' </summary>
    Private Function SqlServerName() As String
        If ApplicationSettings.IsSqlServerLocal Then Return "(local)"
        Return "buildhost.example"
    End Function

    ''' <summary>
    ''' Opens the connection, first making the data file from its template when it is missing.
    ''' False when the database cannot be opened.
    ''' </summary>
    Public Function OpenDatabase() As Boolean
        Try
            SyncLock m_Lock
                If Con IsNot Nothing AndAlso Con.State = ConnectionState.Open Then Return True

                If Not ApplicationSettings.IsSqlServer Then
                    Dim fileName As String = DatabaseFileName()
                    If Not IO.File.Exists(fileName) Then
                        CreateDirectoryIfNeeded(fileName)
                        IO.File.Copy(DatabaseTemplateFileName(), fileName)
                    End If
                End If

                Con = New OleDbConnection(ConnectionString())
                Con.Open()

                If ApplicationSettings.IsSqlServer Then
                    BulkCopyConnection = New System.Data.SqlClient.SqlConnection("Data Source=" & SqlServerName() & ";Initial Catalog=vbtocs;Integrated Security=True")
                    BulkCopyConnection.Open()
                End If
            End SyncLock
            Return True
        Catch ex As Exception
            HandleException(ex)
            CloseDatabase()
            Return False
        End Try
    End Function

    Public Sub CloseDatabase()
        SyncLock m_Lock
            Try
                If Con IsNot Nothing Then Con.Close()
            Catch ex As Exception
                HandleException(ex)
            End Try
            Con = Nothing
            Try
                If BulkCopyConnection IsNot Nothing Then BulkCopyConnection.Close()
            Catch ex As Exception
                HandleException(ex)
            End Try
            BulkCopyConnection = Nothing
        End SyncLock
    End Sub

#End Region

#Region "Running SQL"

    ''' <summary>
    ''' A command on the open connection; each value becomes a positional (?) parameter.
    ''' </summary>
    Public Function NewCommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDbCommand
        If Con Is Nothing OrElse Con.State <> ConnectionState.Open Then OpenDatabase()
        Dim cmd As New OleDbCommand(sql, Con)
        If values IsNot Nothing Then
            For Each value As Object In values
                Dim p As New OleDbParameter()
                p.Value = ParameterValue(value)
                cmd.Parameters.Add(p)
            Next
        End If
        Return cmd
    End Function

    Private Function ParameterValue(ByVal value As Object) As Object
        If value Is Nothing Then Return DBNull.Value
        If TypeOf value Is [Enum] Then Return CInt(value)
        Return value
    End Function

    Private Function IsRemote() As Boolean
        Return ExecuteSqlRemotely AndAlso Handle <> IntPtr.Zero
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows.
    ''' </summary>
    Public Sub ExecSql(ByVal sql As String, ByVal ParamArray values() As Object)
        Try
            If IsRemote() Then
                RemoteCall(VBTOCS_MSG_EXECSQL, "sql", InlineValues(sql, values))
                Return
            End If
            SyncLock m_Lock
                Using cmd As OleDbCommand = NewCommand(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        Catch ex As Exception
            HandleException(New Exception(ex.Message & vbCrLf & sql, ex))
        End Try
    End Sub

    ''' <summary>
    ''' The rows a query returns; an empty table when it fails.
    ''' </summary>
    Public Function ExecSqlReturnDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Try
            If IsRemote() Then
                Return RemoteDataTable(InlineValues(sql, values))
            End If
            Dim dt As New DataTable
            SyncLock m_Lock
                Using cmd As OleDbCommand = NewCommand(sql, values)
                    Using da As New OleDbDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End SyncLock
            Return dt
        Catch ex As Exception
            HandleException(New Exception(ex.Message & vbCrLf & sql, ex))
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' Inserts a row and returns the id the database gave it.
    ''' </summary>
    Public Function ExecInsertReturnId(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            If IsRemote() Then
                ' The window runs the insert and the identity query on its own connection.
                ExecSql(sql, values)
                Return ExecSqlReturnFirstInt("SELECT MAX(Id) FROM " & InsertTableName(sql))
            End If
            SyncLock m_Lock
                Using cmd As OleDbCommand = NewCommand(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As OleDbCommand = NewCommand("SELECT @@IDENTITY")
                    Dim result As Object = cmd.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then Return 0
                    Return CInt(result)
                End Using
            End SyncLock
        Catch ex As Exception
            HandleException(New Exception(ex.Message & vbCrLf & sql, ex))
            Return 0
        End Try
    End Function

    Private Function InsertTableName(ByVal sql As String) As String
        Dim words() As String = Split(Trim(sql), " ")
        For i As Integer = 0 To words.Length - 2
            If words(i).ToUpper = "INTO" Then
                Dim name As String = words(i + 1)
                Dim p As Integer = name.IndexOf("("c)
                If p > 0 Then name = name.Substring(0, p)
                Return name
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The SQL text with each ? replaced by its value written as a literal, for the window that
    ''' runs SQL handed over as text.
    ''' </summary>
    Public Function InlineValues(ByVal sql As String, ByVal values() As Object) As String
        If values Is Nothing OrElse values.Length = 0 Then Return sql
        Dim sb As New System.Text.StringBuilder
        Dim valueIndex As Integer = 0
        Dim inString As Boolean = False
        For Each c As Char In sql
            If c = "'"c Then inString = Not inString
            If c = "?"c AndAlso Not inString AndAlso valueIndex < values.Length Then
                sb.Append(SqlLiteral(values(valueIndex)))
                valueIndex += 1
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    Private Function SqlLiteral(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
        If TypeOf value Is String Then Return SqlString(CStr(value))
        If TypeOf value Is Boolean Then Return BoolToSql(CBool(value))
        If TypeOf value Is Date Then Return SqlString(CDate(value).ToString("yyyy-MM-dd HH:mm:ss"))
        If TypeOf value Is [Enum] Then Return CInt(value).ToString(Globalization.CultureInfo.InvariantCulture)
        If TypeOf value Is IFormattable Then Return CType(value, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        Return SqlString(value.ToString)
    End Function

#End Region

#Region "SQL handed to the program's window"

    Private Sub RemoteCall(ByVal message As Integer, ByVal extension As String, ByVal text As String)
        Dim processId As Integer = Process.GetCurrentProcess().Id
        WriteStringToFile(CacheFileName(processId, extension), text)
        ' The window reads the process id from the message and answers before SendMessage returns.
        SendMessage(Handle, message, IntPtr.Zero, New IntPtr(processId))
    End Sub

    Private Function RemoteDataTable(ByVal sql As String) As DataTable
        Dim processId As Integer = Process.GetCurrentProcess().Id
        Dim resultFile As String = CacheFileName(processId, "dt")
        If IO.File.Exists(resultFile) Then IO.File.Delete(resultFile)
        RemoteCall(VBTOCS_MSG_EXECSQL_RETURN_DATATABLE, "sql", sql)
        If Not IO.File.Exists(resultFile) Then Return New DataTable
        Dim ds As New DataSet
        ds.ReadXml(resultFile)
        IO.File.Delete(resultFile)
        If ds.Tables.Count = 0 Then Return New DataTable
        Dim dt As DataTable = ds.Tables(0)
        ds.Tables.Remove(dt)
        Return dt
    End Function

#End Region

#Region "Rows and assemblies"

    ''' <summary>
    ''' The row of a table with the given Id as column name -> value (Nothing for nulls); an
    ''' empty table when there is no such row. A select whose {0} stands for the id may be given
    ''' in place of the table name.
    ''' </summary>
    Public Function GetRow(ByVal tableName As String, ByVal id As Integer) As Hashtable
        Dim result As New Hashtable(StringComparer.OrdinalIgnoreCase)
        Dim sql As String = "SELECT * FROM [" & tableName & "] WHERE Id = ?"
        If tableName.Contains("{0}") Then sql = tableName.Replace("{0}", "?")
        Dim dt As DataTable = ExecSqlReturnDataTable(sql, id)
        If dt.Rows.Count = 0 Then Return result
        For Each col As DataColumn In dt.Columns
            Dim value As Object = dt.Rows(0)(col)
            If IsDBNull(value) Then value = Nothing
            result(col.ColumnName) = value
        Next
        Return result
    End Function

    ''' <summary>
    ''' Id of the named assembly in the Assembly table, added when it is not there yet. A
    ''' converter process working for a window asks that window.
    ''' </summary>
    Public Function GetAssemblyId(ByVal assemblyName As String) As Integer
        Try
            If assemblyName Is Nothing Then assemblyName = ""
            If IsRemote() Then
                Dim processId As Integer = Process.GetCurrentProcess().Id
                Dim fileName As String = CommonApplicationDataPath() & processId & ".txt"
                WriteStringToFile(fileName, assemblyName)
                SendMessage(Handle, VBTOCS_MSG_GET_ASSEMBLY_ID, IntPtr.Zero, New IntPtr(processId))
                Dim id As Integer = ReadFileToInt(fileName)
                IO.File.Delete(fileName)
                Return id
            End If
            SyncLock m_Lock
                Dim found As Integer = ExecSqlReturnFirstInt("SELECT Id FROM [Assembly] WHERE Name = ?", assemblyName)
                If found <> 0 Then Return found
                Return ExecInsertReturnId("INSERT INTO [Assembly] (Name) VALUES (?)", assemblyName)
            End SyncLock
        Catch ex As Exception
            HandleException(ex)
            Return 0
        End Try
    End Function

#End Region

#Region "Query rows and connection strings"

    ''' <summary>
    ''' The first row a query returns as column name -> value (Nothing for nulls); Nothing when
    ''' the query returns no row.
    ''' </summary>
    Public Function GetQueryRow(ByVal sql As String, ByVal ParamArray values() As Object) As Hashtable
        Dim dt As DataTable = ExecSqlReturnDataTable(sql, values)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim result As New Hashtable(StringComparer.OrdinalIgnoreCase)
        For Each col As DataColumn In dt.Columns
            Dim value As Object = dt.Rows(0)(col)
            If IsDBNull(value) Then value = Nothing
            result(col.ColumnName) = value
        Next
        Return result
    End Function

    ''' <summary>
    ''' The connection string of the Access data file, whichever back end is in use.
    ''' </summary>
    Public Function AccessConnectionString() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseFileName() & ";"
    End Function

    ''' <summary>
    ''' The connection string of the SQL Server database, whichever back end is in use.
    ''' </summary>
    Public Function SqlServerConnectionString() As String
        Return "Provider=SQLOLEDB;Data Source=" & SqlServerName() & ";Initial Catalog=vbtocs;Integrated Security=SSPI;"
    End Function

#End Region

End Module
