// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbCommand. The Jet SQL of CommandText is rewritten where
// SQLite lacks it (JetSql) and run on the connection's SQLite database; the parameters fill the ? markers
// by position. One connection may be used from several threads of the program, so a command holds the
// connection while it runs.
using System;
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

/// <summary>
/// Each execution builds a new SQLite command through CreateInner, and readers and ExecuteScalar
/// get the whole result before the connection's lock is released.
/// </summary>
public sealed class OleDbCommand : DbCommand
{
    private string m_CommandText = "";
    private int m_CommandTimeout = 30;
    private OleDbConnection m_Connection;
    private DbTransaction m_Transaction;
    private readonly OleDbParameterCollection m_Parameters = new OleDbParameterCollection();

    public OleDbCommand()
    {
        CommandType = CommandType.Text;
        UpdatedRowSource = UpdateRowSource.Both;
        DesignTimeVisible = true;
    }

    public OleDbCommand(string cmdText) : this()
    {
        CommandText = cmdText;
    }

    public OleDbCommand(string cmdText, OleDbConnection connection) : this(cmdText)
    {
        Connection = connection;
    }

    public override string CommandText
    {
        get { return m_CommandText; }
        set { m_CommandText = value ?? ""; }
    }

    public override int CommandTimeout
    {
        get { return m_CommandTimeout; }
        set
        {
            if (value < 0) throw new ArgumentException("Invalid CommandTimeout value " + value + "; the value must be >= 0.");
            m_CommandTimeout = value;
        }
    }

    /// <summary>
    /// CommandType is stored but never read, so every command runs as text; the real command also
    /// handles StoredProcedure and TableDirect.
    /// </summary>
    public override CommandType CommandType { get; set; }
    public override bool DesignTimeVisible { get; set; }
    public override UpdateRowSource UpdatedRowSource { get; set; }

    public new OleDbConnection Connection
    {
        get { return m_Connection; }
        set { m_Connection = value; }
    }

    protected override DbConnection DbConnection
    {
        get { return m_Connection; }
        set { m_Connection = (OleDbConnection)value; }
    }

    public new OleDbParameterCollection Parameters
    {
        get { return m_Parameters; }
    }

    protected override DbParameterCollection DbParameterCollection
    {
        get { return m_Parameters; }
    }

    protected override DbTransaction DbTransaction
    {
        get { return m_Transaction; }
        set { m_Transaction = value; }
    }

    protected override DbParameter CreateDbParameter()
    {
        return new OleDbParameter();
    }

    /// <summary>Jet prepares a command on an open connection; SQLite compiles the statement when it runs.</summary>
    public override void Prepare()
    {
        CheckConnection("Prepare");
    }

    /// <summary>
    /// Empty here; the real command asks the provider to stop the running command.
    /// </summary>
    public override void Cancel()
    {
    }

    public override int ExecuteNonQuery()
    {
        CheckConnection("ExecuteNonQuery");
        lock (m_Connection.SyncRoot)
        {
            using (SqliteCommand inner = CreateInner())
            {
                return inner.ExecuteNonQuery();
            }
        }
    }

    public override object ExecuteScalar()
    {
        using (OleDbDataReader reader = ExecuteReader(CommandBehavior.SingleRow))
        {
            if (reader.Read() && reader.FieldCount > 0) return reader.GetValue(0);
            return null;
        }
    }

    public new OleDbDataReader ExecuteReader()
    {
        return ExecuteReader(CommandBehavior.Default);
    }

    public new OleDbDataReader ExecuteReader(CommandBehavior behavior)
    {
        CheckConnection("ExecuteReader");
        lock (m_Connection.SyncRoot)
        {
            using (SqliteCommand inner = CreateInner())
            {
                return OleDbDataReader.Load(inner.ExecuteReader(), behavior, m_Connection);
            }
        }
    }

    protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
    {
        return ExecuteReader(behavior);
    }

    private void CheckConnection(string method)
    {
        if (m_Connection == null)
        {
            throw new InvalidOperationException(method + ": Connection property has not been initialized.");
        }
        if (m_Connection.State != ConnectionState.Open)
        {
            throw new InvalidOperationException(method + " requires an open and available Connection. The connection's current state is closed.");
        }
    }

    /// <summary>The SQLite command for this command's text and parameters.</summary>
    private SqliteCommand CreateInner()
    {
        int markers;
        string text = JetSql.Translate(m_CommandText, out markers);
        if (markers > m_Parameters.Count)
        {
            throw new InvalidOperationException("No value given for one or more required parameters.");
        }

        SqliteCommand inner = m_Connection.Inner.CreateCommand();
        inner.CommandText = text;
        // OLE DB's 0 means wait without limit; SQLite keeps retrying a locked file for this long.
        inner.CommandTimeout = m_CommandTimeout == 0 ? int.MaxValue / 1000 : m_CommandTimeout;
        // Unlike the real command, nothing throws when the connection has a pending transaction
        // that the command was not given; SQLite runs the statement inside it anyway.
        if (m_Transaction != null) inner.Transaction = (SqliteTransaction)m_Transaction;
        for (int i = 0; i < markers; i++)
        {
            var parameter = new SqliteParameter();
            parameter.ParameterName = JetSql.ParameterName(i + 1);
            parameter.Value = m_Parameters[i].BindValue();
            inner.Parameters.Add(parameter);
        }
        return inner;
    }
}
