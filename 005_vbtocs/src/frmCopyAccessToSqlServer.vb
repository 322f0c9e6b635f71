' Copies table rows between an Access database and a SQL Server database over two OLE DB
' connections, in the direction chosen by a radio button. On load, both connections are opened and
' a list view is filled with the source tables and their row counts. Switching the radio button
' refills the list. The copy button walks the listed tables and deletes the target rows of each
' table that exists in the target. It then reads every source row and runs a literal INSERT
' statement on the target connection. Small direction helpers choose which connection reads and
' which writes, so every dialect choice depends on the radio button state.
Imports System.Data.OleDb

Public Class frmCopyAccessToSqlServer

    ''' <summary>
    ''' Both connections are created with the form and opened in the load handler. Every other
    ''' method uses these shared, already open connections rather than opening its own.
    ''' </summary>
    Private mAccessConnection As New OleDbConnection(ModOleDb.AccessConnectionString())
    Private mSqlServerConnection As New OleDbConnection(ModOleDb.SqlServerConnectionString())
    ''' <summary>
    ''' Set only after both connections have opened, so the radio button handlers ignore change
    ''' events raised during form setup or after a failed open.
    ''' </summary>
    Private mFormShowComplete As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Any failure while opening either connection or filling the list ends in a message box. If an
    ''' open fails, the flag stays False, so later radio changes will not query unopened
    ''' connections.
    ''' </summary>
    Private Sub frmCopyAccessToSqlServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.lblFileName.Text = ModOleDb.DatabaseFileName()
            Me.lblSqlServerConnection.Text = mSqlServerConnection.ConnectionString
            AddLineToStatus("Opening Access Database")
            mAccessConnection.Open()
            AddLineToStatus("Opened Access Database, opening SqlServer")
            mSqlServerConnection.Open()
            mFormShowComplete = True
            FillListView()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Lists the tables of whichever database is the copy source: Access when copying to SQL
    ''' Server, SQL Server otherwise.
    ''' </summary>
    Private Sub FillListView()
        If CopyAccessToSqlServer() Then
            FillByAccessSchema()
        Else
            FillBySqlServerSchema()
        End If
    End Sub
    Private Sub FillBySqlServerSchema()
        Dim tables As DataTable = mAccessConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Me.lvTables.Items.Clear()
        ' Xtype 'U' keeps user tables, names ending in $ and sysdiagrams are left out, and the
        ' ORDER BY keeps the list alphabetical.
        Dim sSql As String = "SELECT tbl_Name FROM sysobjects WHERE Xtype = 'U' AND tbl_Name not like '%$' AND tbl_Name <> 'sysdiagrams' ORDER BY tbl_Name"
        Dim mAccessCmd As New OleDbCommand(sSql, mSqlServerConnection)
        Dim mAccessRdr As OleDbDataReader = mAccessCmd.ExecuteReader
        While mAccessRdr.Read
            Dim lvi As New ListViewItem(mAccessRdr.GetString(0))
            Me.lvTables.Items.Add(lvi)
        End While
        ' Closed before the counting loop, which issues new commands on the same connection.
        mAccessRdr.Close()
        For Each lvi As ListViewItem In Me.lvTables.Items
            sSql = "select count(*) from " & QuoteName(lvi.Text)
            mAccessCmd = New OleDbCommand(sSql, mSqlServerConnection)
            mAccessRdr = mAccessCmd.ExecuteReader
            mAccessRdr.Read()
            Dim nCount As Integer = mAccessRdr.GetInt32(0)
            mAccessRdr.Close()
            ' Each item gets two sub-items, count then status, so the status text sits at
            ' SubItems(2), which the copy loop updates.
            lvi.SubItems.Add(nCount)
            lvi.SubItems.Add("Not Attempted")
        Next
        AddLineToStatus("Loaded " & Me.lvTables.Items.Count)
    End Sub
    Private Sub FillByAccessSchema()
        ' The restriction array keeps only schema rows whose type is TABLE; column 2 of each row
        ' holds the table name.
        Dim tables As DataTable = mAccessConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Me.lvTables.Items.Clear()
        For Each row As DataRow In tables.Rows
            Dim lvi As New ListViewItem(CStr(row(2)))
            Me.lvTables.Items.Add(lvi)
        Next
        For Each lvi As ListViewItem In Me.lvTables.Items
            Dim sSql As String = "select count(*) from " & QuoteName(lvi.Text)
            Dim mAccessCmd As New OleDbCommand(sSql, mAccessConnection)
            Dim mAccessRdr As OleDbDataReader = mAccessCmd.ExecuteReader
            mAccessRdr.Read()
            Dim nCount As Integer = mAccessRdr.GetInt32(0)
            mAccessRdr.Close()
            lvi.SubItems.Add(nCount)
            lvi.SubItems.Add("Not Attempted")
        Next
        AddLineToStatus("Loaded " & Me.lvTables.Items.Count)
    End Sub
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket, so a]b becomes [a]]b]. Used
    ''' for every table and column name spliced into SQL text.
    ''' </summary>
    Private Function QuoteName(ByVal sName As String) As String
        Return "[" & sName.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' DoEvents lets the label repaint during long work, since loading and copying run
    ''' synchronously on the UI thread.
    ''' </summary>
    Private Sub AddLineToStatus(ByVal sLine As String)
        Me.lblStatus.Text = sLine
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' True means Access is the source and SQL Server the target; every direction-dependent choice
    ''' in the form goes through this check.
    ''' </summary>
    Private Function CopyAccessToSqlServer() As Boolean
        If Me.rbCopyAccessToSqlServer.Checked Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Checks the target database. For SQL Server it runs a parameterised count over sysobjects.
    ''' For Access it reads the Tables schema collection, filtered by the table name in slot 2 of
    ''' the four restrictions.
    ''' </summary>
    Private Function TableExists(ByVal sTable As String) As Boolean
        If CopyAccessToSqlServer() Then
            Dim sSql As String = "SELECT count(*) FROM sysobjects WHERE Xtype = 'U' AND tbl_Name = ?"
            Dim mAccessCmd As New OleDbCommand(sSql, mSqlServerConnection)
            ' OLE DB binds parameters by position to the ? marker, so the name given here is not
            ' matched against the SQL.
            mAccessCmd.Parameters.AddWithValue("@TableName", sTable)
            Dim mAccessRdr As OleDbDataReader = mAccessCmd.ExecuteReader
            mAccessRdr.Read()
            Dim nCount As Integer = mAccessRdr.GetInt32(0)
            mAccessRdr.Close()
            If nCount = 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Dim restrictions(3) As String
            restrictions(2) = sTable
            Dim userTables As DataTable = mAccessConnection.GetSchema("Tables", restrictions)
            If userTables.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Deletes all rows but keeps the table and its structure, so the copied rows go into the
    ''' existing schema.
    ''' </summary>
    Private Sub EmptyTable(ByVal sTable As String)
        Dim sSql As String
        sSql = "DELETE FROM " & QuoteName(sTable)
        Try
            Dim cmd As New OleDbCommand(sSql, NewConnectionForTableCreation)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Returns the already open connection to the target database for the current direction.
    ''' </summary>
    Private Function NewConnectionForTableCreation() As OleDbConnection
        If CopyAccessToSqlServer() Then
            Return mSqlServerConnection
        Else
            Return mAccessConnection
        End If
    End Function
    ''' <summary>
    ''' Returns the already open connection to the source database for the current direction.
    ''' </summary>
    Private Function NewConnectionForTableReading() As OleDbConnection
        If CopyAccessToSqlServer() Then
            Return mAccessConnection
        Else
            Return mSqlServerConnection
        End If
    End Function
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        If MsgBox("Are you sure you want to overwrite the target database (You will lose data!)", MsgBoxStyle.YesNo, "DB Tranfer") = MsgBoxResult.No Then
            Exit Sub
        End If
        AddLineToStatus("Starting Copy")
        For Each lvi As ListViewItem In Me.lvTables.Items
            lvi.EnsureVisible()
            lvi.BackColor = Color.LightYellow
            Dim sTable As String = lvi.Text
            ' Tables missing from the target are marked salmon and skipped; nothing is created
            ' there.
            If TableExists(sTable) Then
                lvi.SubItems(2).Text = "Dropping Existing Table"
                ' EmptyTable shows its own errors and returns, so the loop continues.
                Call EmptyTable(sTable)
            Else
                lvi.SubItems(2).Text = "Table Does Not Exist, Nothing to Do"
                lvi.BackColor = Color.Salmon
                Continue For
            End If
            ' A True result means skip. That happens only when copying into Access for the three
            ' names listed in CanTableBeCopied, and those target tables stay emptied because
            ' EmptyTable has already run.
            If CanTableBeCopied(sTable) Then
                lvi.SubItems(2).Text = "Access-type Count Only, Skipping Detail Copy"
            Else
                If CopyAccessToSqlServer() Then
                    lvi.SubItems(2).Text = "Turning on identity insert"
                    ' Identity insert allows explicit values in the SQL Server identity column, so
                    ' IDs read from Access are kept. It is switched off again after the rows are
                    ' copied.
                    Dim cmd As New OleDbCommand("set identity_insert " & QuoteName(sTable) & " on", mSqlServerConnection)
                    cmd.ExecuteNonQuery()
                End If
                lvi.SubItems(2).Text = "Copying Data"
                Dim sSql = "select * from " & QuoteName(sTable)
                Dim mAccessCmd As New OleDbCommand(sSql, NewConnectionForTableReading)
                Dim mAccessRdr As OleDbDataReader = mAccessCmd.ExecuteReader
                Dim iLine As Integer = 0
                ' One INSERT is built and executed per source row while this reader stays open on
                ' the source connection; the inserts use the other, target connection.
                While mAccessRdr.Read
                    Dim sInsertStmt As String = CreateInsertStatement(lvi.Text, mAccessRdr)
                    Dim cmd As New OleDbCommand(sInsertStmt, NewConnectionForTableCreation)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error processing " & sInsertStmt & vbCrLf & ex.ToString())
                        ' A failed row is reported and skipped without being counted, so the final
                        ' count covers only rows that were inserted.
                        Continue While
                    End Try
                    iLine += 1
                    ' The status changes only on every tenth row. After 25 rows it still reads 20
                    ' until the final update below sets 25.
                    If iLine Mod 10 = 0 Then lvi.SubItems(2).Text = String.Format("Copied Rows: {0}", iLine)
                End While
                mAccessRdr.Close()
                If CopyAccessToSqlServer() Then
                    lvi.SubItems(2).Text = "Turning off identity insert"
                    Dim cmd As New OleDbCommand("set identity_insert " & QuoteName(lvi.Text) & " off", mSqlServerConnection)
                    cmd.ExecuteNonQuery()
                End If
                lvi.SubItems(2).Text = String.Format("Copied Rows: {0}", iLine)
                lvi.BackColor = Color.LightGreen
            End If
        Next
        AddLineToStatus("Copy Complete")
    End Sub

    ''' <summary>
    ''' Returns False whenever SQL Server is the target. When Access is the target, returns True for
    ''' the three names below, compared case-insensitively.
    ''' </summary>
    Private Function CanTableBeCopied(ByVal sTable As String) As Boolean
        If CopyAccessToSqlServer() Then
            Return False
        End If
        Select Case sTable.ToUpper
            Case "ACCESS_ONLY", "SYSTEMOBJECTS", "GROUPSECURITY"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' The column list and the value list are built in two passes with the same skip rules. Null
    ''' columns are omitted from both, so the target applies its own default. A column named ID in
    ''' any case is omitted when writing to Access.
    ''' </summary>
    Private Function CreateInsertStatement(ByVal sTable As String, ByVal rdr As OleDbDataReader) As String
        Dim sql As String = "insert into " & QuoteName(sTable) & " ("
        Dim sOut As String = String.Empty
        Try
            For i As Integer = 0 To rdr.FieldCount - 1
                Dim colName As String = QuoteName(rdr.GetName(i))
                If Not rdr.IsDBNull(i) Then
                    If rdr.GetName(i).ToUpper = "ID" AndAlso Not CopyAccessToSqlServer() Then Continue For
                    If sOut.Length > 0 Then sOut += ","
                    sOut += colName
                End If
            Next
            sql = sql & sOut & ") values ("
            Dim nValues As Integer = 0
            For i As Integer = 0 To rdr.FieldCount - 1
                If Not rdr.IsDBNull(i) Then
                    If rdr.GetName(i).ToUpper = "ID" AndAlso Not CopyAccessToSqlServer() Then Continue For
                    Dim ob As Object = rdr.GetValue(i)
                    Dim oType As Type = rdr.GetFieldType(i)
                    Dim sName As String = rdr.GetName(i)
                    If nValues > 0 Then sql += ","
                    nValues += 1
                    ' Numeric values that are neither strings nor booleans are appended unquoted
                    ' through their default string conversion.
                    If IsNumeric(ob) AndAlso Not TypeOf ob Is String AndAlso Not TypeOf ob Is Boolean Then
                        sql += ob
                    ElseIf rdr.IsDBNull(i) Then
                        If CopyAccessToSqlServer() Then
                            sql += "''"
                        Else
                            If (oType Is GetType(Boolean) OrElse oType Is GetType(Integer) OrElse oType Is GetType(Decimal)) Then
                                sql += "0"
                            ElseIf oType Is GetType(String) Then
                                sql += "''"
                            ElseIf oType Is GetType(Double) Then
                                sql += "0.00"
                            ElseIf oType Is GetType(DateTime) Then
                                sql += "''"
                            Else
                                Stop
                            End If
                        End If
                    Else
                        ' Booleans written to Access become -1 for True and 0 for False. Booleans
                        ' written to SQL Server fall through to the quoted branch below.
                        If oType Is GetType(Boolean) AndAlso Not CopyAccessToSqlServer() Then
                            If TypeOf ob Is Boolean Then
                                If CBool(ob) Then
                                    ob = "-1"
                                Else
                                    ob = "0"
                                End If
                                sql += ob
                                Continue For
                            End If
                        End If
                        ' Other values are quoted. SQL Server gets single quotes with embedded
                        ' ones doubled, so O'Neil becomes 'O''Neil'. Access gets double quotes
                        ' with embedded ones doubled.
                        If CopyAccessToSqlServer() Then
                            sql &= "'" & Replace(ob, "'", "''") & "'"
                        Else
                            sql &= """" & Replace(ob, """", """""") & """"
                        End If
                    End If
                End If
            Next
            CreateInsertStatement = sql
        Catch ex As Exception
            MsgBox(ex.ToString())
            CreateInsertStatement = sql
        End Try
    End Function

    Private Sub rbCopyAccessToSqlServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCopyAccessToSqlServer.CheckedChanged
        ' Switching direction raises CheckedChanged on both radio buttons, and each handler calls
        ' FillListView, so the list is rebuilt twice.
        If Not mFormShowComplete Then Exit Sub
        FillListView()
    End Sub

    Private Sub rbCopySqlServerToAccess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCopySqlServerToAccess.CheckedChanged
        If Not mFormShowComplete Then Exit Sub
        FillListView()
    End Sub
End Class
