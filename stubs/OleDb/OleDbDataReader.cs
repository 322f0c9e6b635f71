// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbDataReader, a forward-only result set. The rows of the
// SQLite query are read when the command runs (which also frees the data file for writes on the same
// connection), and each column gets one type the way Jet gives it: whole numbers as Int32 (Jet's Long
// Integer) unless a value needs Int64, Yes/No as Boolean, Double, Date/Time as DateTime, text as String; a
// column that mixes numbers and text (UNION ALL with '' literals) is text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;

/// <summary>
/// Every row is already in m_Rows when the reader is made, so Read, the getters and HasRows only
/// step through and cast stored values, and closing the reader releases nothing but the connection
/// when CloseConnection was asked for.
/// </summary>
public sealed class OleDbDataReader : DbDataReader
{
    private readonly string[] m_Names;
    private readonly string[] m_DeclaredTypes;
    private readonly Type[] m_Types;
    private readonly List<object[]> m_Rows;
    private readonly int m_RecordsAffected;
    private readonly OleDbConnection m_CloseWith;
    private int m_Position = -1;
    private bool m_Closed;

    private OleDbDataReader(string[] names, string[] declaredTypes, Type[] types, List<object[]> rows, int recordsAffected, OleDbConnection closeWith)
    {
        m_Names = names;
        m_DeclaredTypes = declaredTypes;
        m_Types = types;
        m_Rows = rows;
        m_RecordsAffected = recordsAffected;
        m_CloseWith = closeWith;
    }

    /// <summary>Reads the first result set of <paramref name="source"/> whole and closes it.</summary>
    internal static OleDbDataReader Load(DbDataReader source, CommandBehavior behavior, OleDbConnection closeWith)
    {
        int n = source.FieldCount;
        var names = new string[n];
        var declared = new string[n];
        var sourceTypes = new Type[n];
        for (int i = 0; i < n; i++)
        {
            names[i] = source.GetName(i);
            declared[i] = source.GetDataTypeName(i) ?? "";
            sourceTypes[i] = source.GetFieldType(i);
        }

        var rows = new List<object[]>();
        // Only the SchemaOnly, SingleRow and CloseConnection flags are looked at; SequentialAccess
        // and KeyInfo change nothing here.
        if ((behavior & CommandBehavior.SchemaOnly) == 0)
        {
            while (source.Read())
            {
                var values = new object[n];
                for (int i = 0; i < n; i++) values[i] = source.GetValue(i);
                rows.Add(values);
                if ((behavior & CommandBehavior.SingleRow) != 0) break;
            }
        }
        source.Close();
        int recordsAffected = source.RecordsAffected;

        var types = new Type[n];
        for (int i = 0; i < n; i++) types[i] = SettleColumn(i, declared[i].Length > 0, sourceTypes[i], rows);

        bool closeConnection = (behavior & CommandBehavior.CloseConnection) != 0;
        return new OleDbDataReader(names, declared, types, rows, recordsAffected, closeConnection ? closeWith : null);
    }

    /// <summary>Chooses the column's type and converts its values to it.</summary>
    private static Type SettleColumn(int column, bool isDeclared, Type sourceType, List<object[]> rows)
    {
        var kinds = new List<Type>();
        bool needsInt64 = false;
        foreach (object[] row in rows)
        {
            object v = row[column];
            if (v == null || v is DBNull)
            {
                row[column] = DBNull.Value;
                continue;
            }
            Type t = v.GetType();
            if (!kinds.Contains(t)) kinds.Add(t);
            if (t == typeof(long) && ((long)v < int.MinValue || (long)v > int.MaxValue)) needsInt64 = true;
        }

        Type type;
        // Column types depend on the rows, unlike the real reader's: a declared or all-null column
        // keeps SQLite's field type (object becomes string); otherwise a single value type is
        // kept, mixed numbers become long or double, and anything mixed with text becomes string,
        // with long narrowed to int when all values fit. Rows 3 and 2.5 give double; 3 and 'x'
        // give string; 5000000000 alone stays long.
        if (isDeclared || kinds.Count == 0)
        {
            type = sourceType == null || sourceType == typeof(object) ? typeof(string) : sourceType;
        }
        else if (kinds.Count == 1)
        {
            type = kinds[0];
        }
        else if (kinds.TrueForAll(IsNumber))
        {
            type = kinds.TrueForAll(IsWholeNumber) ? typeof(long) : typeof(double);
        }
        else
        {
            type = typeof(string);
        }
        if (type == typeof(long) && !needsInt64) type = typeof(int);

        try
        {
            foreach (object[] row in rows) row[column] = ConvertTo(row[column], type);
        }
        catch (Exception ex) when (ex is FormatException || ex is InvalidCastException || ex is OverflowException)
        {
            type = typeof(string);
            foreach (object[] row in rows) row[column] = ConvertTo(row[column], type);
        }
        return type;
    }

    private static bool IsNumber(Type t)
    {
        return IsWholeNumber(t) || t == typeof(double) || t == typeof(float) || t == typeof(decimal);
    }

    private static bool IsWholeNumber(Type t)
    {
        return t == typeof(long) || t == typeof(int) || t == typeof(short) || t == typeof(byte) || t == typeof(bool);
    }

    private static object ConvertTo(object v, Type type)
    {
        if (v is DBNull || v.GetType() == type) return v;
        if (type == typeof(string)) return Convert.ToString(v, CultureInfo.CurrentCulture);
        return Convert.ChangeType(v, type, CultureInfo.InvariantCulture);
    }

    private object[] CurrentRow
    {
        get
        {
            if (m_Closed) throw new InvalidOperationException("Invalid attempt to read when the reader is closed.");
            if (m_Position < 0 || m_Position >= m_Rows.Count) throw new InvalidOperationException("No data exists for the row/column.");
            return m_Rows[m_Position];
        }
    }

    public override bool Read()
    {
        if (m_Closed) throw new InvalidOperationException("Invalid attempt to call Read when reader is closed.");
        if (m_Position < m_Rows.Count) m_Position++;
        return m_Position < m_Rows.Count;
    }

    /// <summary>
    /// NextResult always moves past the rows and returns false, since only the first result set was
    /// read; the real reader moves on to the next set when the provider returns one.
    /// </summary>
    public override bool NextResult()
    {
        if (m_Closed) throw new InvalidOperationException("Invalid attempt to call NextResult when reader is closed.");
        m_Position = m_Rows.Count;
        return false;
    }

    public override void Close()
    {
        if (m_Closed) return;
        m_Closed = true;
        if (m_CloseWith != null) m_CloseWith.Close();
    }

    protected override void Dispose(bool disposing)
    {
        if (disposing) Close();
        base.Dispose(disposing);
    }

    public override bool IsClosed
    {
        get { return m_Closed; }
    }

    public override int Depth
    {
        get { return 0; }
    }

    public override int RecordsAffected
    {
        get { return m_RecordsAffected; }
    }

    public override bool HasRows
    {
        get { return m_Rows.Count > 0; }
    }

    public override int FieldCount
    {
        get { return m_Names.Length; }
    }

    public override string GetName(int ordinal)
    {
        return m_Names[ordinal];
    }

    public override int GetOrdinal(string name)
    {
        for (int i = 0; i < m_Names.Length; i++)
        {
            if (string.Equals(m_Names[i], name, StringComparison.OrdinalIgnoreCase)) return i;
        }
        throw new IndexOutOfRangeException(name);
    }

    public override Type GetFieldType(int ordinal)
    {
        return m_Types[ordinal];
    }

    public override string GetDataTypeName(int ordinal)
    {
        Type t = m_Types[ordinal];
        if (t == typeof(int)) return "DBTYPE_I4";
        if (t == typeof(long)) return "DBTYPE_I8";
        if (t == typeof(short)) return "DBTYPE_I2";
        if (t == typeof(byte)) return "DBTYPE_UI1";
        if (t == typeof(bool)) return "DBTYPE_BOOL";
        if (t == typeof(double)) return "DBTYPE_R8";
        if (t == typeof(float)) return "DBTYPE_R4";
        if (t == typeof(decimal)) return "DBTYPE_NUMERIC";
        if (t == typeof(DateTime)) return "DBTYPE_DATE";
        if (t == typeof(byte[])) return "DBTYPE_BYTES";
        if (t == typeof(Guid)) return "DBTYPE_GUID";
        return "DBTYPE_WVARCHAR";
    }

    public override object this[int ordinal]
    {
        get { return GetValue(ordinal); }
    }

    public override object this[string name]
    {
        get { return GetValue(GetOrdinal(name)); }
    }

    public override object GetValue(int ordinal)
    {
        return CurrentRow[ordinal];
    }

    public override int GetValues(object[] values)
    {
        object[] row = CurrentRow;
        int n = Math.Min(values.Length, row.Length);
        Array.Copy(row, values, n);
        return n;
    }

    public override bool IsDBNull(int ordinal)
    {
        return CurrentRow[ordinal] is DBNull;
    }

    public override bool GetBoolean(int ordinal)
    {
        return (bool)GetValue(ordinal);
    }

    public override byte GetByte(int ordinal)
    {
        return (byte)GetValue(ordinal);
    }

    public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length)
    {
        byte[] data = (byte[])GetValue(ordinal);
        if (buffer == null) return data.Length;
        int count = (int)Math.Max(0, Math.Min(length, data.Length - dataOffset));
        Array.Copy(data, dataOffset, buffer, bufferOffset, count);
        return count;
    }

    public override char GetChar(int ordinal)
    {
        return ((string)GetValue(ordinal))[0];
    }

    public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length)
    {
        string data = (string)GetValue(ordinal);
        if (buffer == null) return data.Length;
        int count = (int)Math.Max(0, Math.Min(length, data.Length - dataOffset));
        data.CopyTo((int)dataOffset, buffer, bufferOffset, count);
        return count;
    }

    public override DateTime GetDateTime(int ordinal)
    {
        return (DateTime)GetValue(ordinal);
    }

    public override decimal GetDecimal(int ordinal)
    {
        return (decimal)GetValue(ordinal);
    }

    public override double GetDouble(int ordinal)
    {
        return (double)GetValue(ordinal);
    }

    public override float GetFloat(int ordinal)
    {
        return (float)GetValue(ordinal);
    }

    public override Guid GetGuid(int ordinal)
    {
        return (Guid)GetValue(ordinal);
    }

    public override short GetInt16(int ordinal)
    {
        return (short)GetValue(ordinal);
    }

    public override int GetInt32(int ordinal)
    {
        return (int)GetValue(ordinal);
    }

    public override long GetInt64(int ordinal)
    {
        return (long)GetValue(ordinal);
    }

    public override string GetString(int ordinal)
    {
        return (string)GetValue(ordinal);
    }

    public override IEnumerator GetEnumerator()
    {
        return new DbEnumerator(this);
    }

    public override DataTable GetSchemaTable()
    {
        var schema = new DataTable("SchemaTable");
        schema.Locale = CultureInfo.InvariantCulture;
        schema.Columns.Add("ColumnName", typeof(string));
        schema.Columns.Add("ColumnOrdinal", typeof(int));
        schema.Columns.Add("ColumnSize", typeof(int));
        schema.Columns.Add("NumericPrecision", typeof(short));
        schema.Columns.Add("NumericScale", typeof(short));
        schema.Columns.Add("DataType", typeof(Type));
        schema.Columns.Add("ProviderType", typeof(int));
        schema.Columns.Add("IsLong", typeof(bool));
        schema.Columns.Add("AllowDBNull", typeof(bool));
        schema.Columns.Add("IsReadOnly", typeof(bool));
        schema.Columns.Add("IsRowVersion", typeof(bool));
        schema.Columns.Add("IsUnique", typeof(bool));
        schema.Columns.Add("IsKey", typeof(bool));
        schema.Columns.Add("IsAutoIncrement", typeof(bool));
        schema.Columns.Add("BaseSchemaName", typeof(string));
        schema.Columns.Add("BaseCatalogName", typeof(string));
        schema.Columns.Add("BaseTableName", typeof(string));
        schema.Columns.Add("BaseColumnName", typeof(string));
        for (int i = 0; i < m_Names.Length; i++)
        {
            DataRow row = schema.NewRow();
            bool isText = m_Types[i] == typeof(string);
            bool isMemo = isText && m_DeclaredTypes[i].IndexOf("LONGTEXT", StringComparison.OrdinalIgnoreCase) >= 0;
            row["ColumnName"] = m_Names[i];
            row["ColumnOrdinal"] = i;
            // ColumnSize is 255 for text, the largest int for LONGTEXT and 8 for every other type,
            // and IsKey, IsUnique, IsAutoIncrement and BaseTableName are never filled, even with
            // KeyInfo; the real reader takes these from the provider.
            row["ColumnSize"] = isMemo ? int.MaxValue : isText ? 255 : 8;
            row["NumericPrecision"] = DBNull.Value;
            row["NumericScale"] = DBNull.Value;
            row["DataType"] = m_Types[i];
            row["ProviderType"] = (int)ProviderType(m_Types[i]);
            row["IsLong"] = isMemo;
            row["AllowDBNull"] = true;
            row["IsReadOnly"] = false;
            row["IsRowVersion"] = false;
            row["IsUnique"] = false;
            row["IsKey"] = false;
            row["IsAutoIncrement"] = false;
            row["BaseColumnName"] = m_Names[i];
            schema.Rows.Add(row);
        }
        return schema;
    }

    private static OleDbType ProviderType(Type t)
    {
        if (t == typeof(int)) return OleDbType.Integer;
        if (t == typeof(long)) return OleDbType.BigInt;
        if (t == typeof(short)) return OleDbType.SmallInt;
        if (t == typeof(byte)) return OleDbType.UnsignedTinyInt;
        if (t == typeof(bool)) return OleDbType.Boolean;
        if (t == typeof(double)) return OleDbType.Double;
        if (t == typeof(float)) return OleDbType.Single;
        if (t == typeof(decimal)) return OleDbType.Numeric;
        if (t == typeof(DateTime)) return OleDbType.Date;
        if (t == typeof(byte[])) return OleDbType.LongVarBinary;
        if (t == typeof(Guid)) return OleDbType.Guid;
        return OleDbType.VarWChar;
    }
}
