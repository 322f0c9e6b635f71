// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbConnection. A Jet connection string
// ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=...\vbtocs.mdb") opens the data file named by Data Source,
// which here is an SQLite database (the build makes the template vbtocs.mdb.orig from vbtocs.sql), through
// Mono.Data.Sqlite. Off Windows the backslashes of the path become slashes. Other providers (SQL Server)
// are not served: Open says the provider is not registered, as OLE DB does on a machine without it.
using System;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using Mono.Data.Sqlite;

/// <summary>
/// Commands and the schema read share one SQLite connection through SyncRoot, and Close takes the
/// same lock, so the file is not shut while a command is running.
/// </summary>
public sealed class OleDbConnection : DbConnection
{
    private string m_ConnectionString = "";
    private SqliteConnection m_Inner;
    private ConnectionState m_State = ConnectionState.Closed;
    private readonly object m_SyncRoot = new object();

    public OleDbConnection()
    {
    }

    public OleDbConnection(string connectionString)
    {
        ConnectionString = connectionString;
    }

    public override string ConnectionString
    {
        get { return m_ConnectionString; }
        set
        {
            if (m_State != ConnectionState.Closed)
            {
                throw new InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.");
            }
            m_ConnectionString = value ?? "";
        }
    }

    public override string Database
    {
        get { return ""; }
    }

    /// <summary>The Data Source of the connection string, as written.</summary>
    public override string DataSource
    {
        get { return Setting("Data Source"); }
    }

    public override string ServerVersion
    {
        get
        {
            if (m_State != ConnectionState.Open) throw new InvalidOperationException("Invalid operation. The connection is closed.");
            // This is SQLite's version, not the version string of the Jet provider.
            return m_Inner.ServerVersion;
        }
    }

    public override ConnectionState State
    {
        get { return m_State; }
    }

    /// <summary>The open SQLite connection; commands lock <see cref="SyncRoot"/> while they use it.</summary>
    internal SqliteConnection Inner
    {
        get
        {
            if (m_State != ConnectionState.Open) throw new InvalidOperationException("The connection's current state is closed.");
            return m_Inner;
        }
    }

    internal object SyncRoot
    {
        get { return m_SyncRoot; }
    }

    public override void Open()
    {
        if (m_State == ConnectionState.Open)
        {
            throw new InvalidOperationException("The connection was not closed. The connection's current state is open.");
        }

        string provider = Setting("Provider");
        if (provider.Length == 0)
        {
            throw new InvalidOperationException("An OLE DB Provider was not specified in the ConnectionString.  An example would be, 'Provider=SQLOLEDB;'.");
        }
        if (!provider.StartsWith("Microsoft.Jet.OLEDB", StringComparison.OrdinalIgnoreCase) &&
            !provider.StartsWith("Microsoft.ACE.OLEDB", StringComparison.OrdinalIgnoreCase))
        {
            throw new InvalidOperationException("The '" + provider + "' provider is not registered on the local machine.");
        }

        string dataSource = DataSource;
        string path = DataFilePath(dataSource);
        if (path.Length == 0 || !File.Exists(path))
        {
            throw new FileNotFoundException("Could not find file '" + dataSource + "'.", path);
        }

        var builder = new SqliteConnectionStringBuilder();
        builder.DataSource = path;
        var inner = new SqliteConnection(builder.ToString());
        inner.Open();
        m_Inner = inner;
        m_State = ConnectionState.Open;
        OnStateChange(new StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open));
    }

    public override void Close()
    {
        if (m_State == ConnectionState.Closed) return;
        lock (m_SyncRoot)
        {
            m_Inner.Dispose();
            m_Inner = null;
            m_State = ConnectionState.Closed;
        }
        OnStateChange(new StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed));
    }

    protected override void Dispose(bool disposing)
    {
        if (disposing) Close();
        base.Dispose(disposing);
    }

    public override void ChangeDatabase(string value)
    {
        throw new NotSupportedException("A Jet data file has one database; ChangeDatabase is not supported.");
    }

    public new OleDbCommand CreateCommand()
    {
        return new OleDbCommand("", this);
    }

    protected override DbCommand CreateDbCommand()
    {
        return CreateCommand();
    }

    /// <summary>
    /// The isolation level is ignored and the SQLite transaction itself is returned, where the real
    /// connection returns an OleDbTransaction at the level asked for.
    /// </summary>
    protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
    {
        lock (m_SyncRoot)
        {
            return Inner.BeginTransaction();
        }
    }

    /// <summary>
    /// The table list: one row per table (TABLE_TYPE "TABLE"; SQLite's own tables are "SYSTEM TABLE") and
    /// saved query (view, "VIEW"), with OLE DB's columns. The restrictions are catalog, schema, table name
    /// and table type; a Nothing entry does not restrict.
    /// </summary>
    public DataTable GetOleDbSchemaTable(Guid schema, object[] restrictions)
    {
        // Only the Tables schema is served; the real connection answers many schema GUIDs through
        // the provider.
        if (schema != OleDbSchemaGuid.Tables)
        {
            throw new NotSupportedException("The stand-in for Jet OLE DB serves the Tables schema only.");
        }
        string nameRestriction = Restriction(restrictions, 2);
        string typeRestriction = Restriction(restrictions, 3);

        var table = new DataTable("Tables");
        table.Locale = CultureInfo.InvariantCulture;
        table.Columns.Add("TABLE_CATALOG", typeof(string));
        table.Columns.Add("TABLE_SCHEMA", typeof(string));
        table.Columns.Add("TABLE_NAME", typeof(string));
        table.Columns.Add("TABLE_TYPE", typeof(string));
        table.Columns.Add("TABLE_GUID", typeof(Guid));
        table.Columns.Add("DESCRIPTION", typeof(string));
        table.Columns.Add("TABLE_PROPID", typeof(long));
        table.Columns.Add("DATE_CREATED", typeof(DateTime));
        table.Columns.Add("DATE_MODIFIED", typeof(DateTime));

        lock (m_SyncRoot)
        {
            using (SqliteCommand cmd = Inner.CreateCommand())
            {
                cmd.CommandText = "SELECT type, name FROM sqlite_master WHERE type IN ('table', 'view') ORDER BY type, name";
                using (SqliteDataReader reader = cmd.ExecuteReader())
                {
                    while (reader.Read())
                    {
                        string name = reader.GetString(1);
                        string type = reader.GetString(0) == "view" ? "VIEW" :
                            name.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase) ? "SYSTEM TABLE" : "TABLE";
                        if (nameRestriction != null && !string.Equals(name, nameRestriction, StringComparison.OrdinalIgnoreCase)) continue;
                        if (typeRestriction != null && !string.Equals(type, typeRestriction, StringComparison.OrdinalIgnoreCase)) continue;
                        // Only TABLE_NAME and TABLE_TYPE are set and the other columns stay
                        // DBNull, while Jet also fills the creation and change dates.
                        DataRow row = table.NewRow();
                        row["TABLE_NAME"] = name;
                        row["TABLE_TYPE"] = type;
                        table.Rows.Add(row);
                    }
                }
            }
        }
        return table;
    }

    public override DataTable GetSchema(string collectionName)
    {
        return GetSchema(collectionName, null);
    }

    /// <summary>The "Tables" collection is the same list as GetOleDbSchemaTable(OleDbSchemaGuid.Tables, ...).</summary>
    public override DataTable GetSchema(string collectionName, string[] restrictionValues)
    {
        // Only the Tables collection is served, while the real connection also lists
        // MetaDataCollections, Columns and others.
        if (!string.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase))
        {
            throw new NotSupportedException("The stand-in for Jet OLE DB serves the Tables collection only.");
        }
        return GetOleDbSchemaTable(OleDbSchemaGuid.Tables, restrictionValues);
    }

    private static string Restriction(object[] restrictions, int index)
    {
        if (restrictions == null || restrictions.Length <= index) return null;
        object value = restrictions[index];
        return value == null || value is DBNull ? null : Convert.ToString(value, CultureInfo.InvariantCulture);
    }

    private string Setting(string key)
    {
        var builder = new DbConnectionStringBuilder();
        builder.ConnectionString = m_ConnectionString;
        object value;
        return builder.TryGetValue(key, out value) && value != null ? Convert.ToString(value, CultureInfo.InvariantCulture).Trim() : "";
    }

    /// <summary>The data file's path on this machine: a Windows path's backslashes become slashes off Windows.</summary>
    private static string DataFilePath(string dataSource)
    {
        if (Path.DirectorySeparatorChar != '\\') return dataSource.Replace('\\', Path.DirectorySeparatorChar);
        return dataSource;
    }
}
