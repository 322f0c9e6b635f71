// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbParameter. OLE DB binds parameters by position, not by
// name; the name is only a label. Before a command runs, the value is converted to the parameter's
// OleDbType (as the provider would) and handed to SQLite.
using System;
using System.Data;
using System.Data.Common;
using System.Globalization;

/// <summary>
/// Holds a command parameter's name, type and value. When no type has been set, the type is
/// inferred from the current value on every read. DbType is translated to and from OleDbType
/// through the two switch tables below. Before a command runs, BindValue converts the value to the
/// form SQLite stores for that type.
/// </summary>
public sealed class OleDbParameter : DbParameter
{
    private string m_ParameterName = "";
    private OleDbType m_OleDbType = OleDbType.VarWChar;
    private bool m_TypeSet;
    private object m_Value;
    private string m_SourceColumn = "";

    public OleDbParameter()
    {
        Direction = ParameterDirection.Input;
        SourceVersion = DataRowVersion.Current;
    }

    public OleDbParameter(string name, OleDbType dataType) : this()
    {
        ParameterName = name;
        OleDbType = dataType;
    }

    public OleDbParameter(string name, OleDbType dataType, int size) : this(name, dataType)
    {
        Size = size;
    }

    public OleDbParameter(string name, OleDbType dataType, int size, string srcColumn) : this(name, dataType, size)
    {
        SourceColumn = srcColumn;
    }

    public OleDbParameter(string name, object value) : this()
    {
        ParameterName = name;
        Value = value;
    }

    public OleDbType OleDbType
    {
        get { return m_TypeSet ? m_OleDbType : InferType(m_Value); }
        set
        {
            m_OleDbType = value;
            m_TypeSet = true;
        }
    }

    public override DbType DbType
    {
        get { return ToDbType(OleDbType); }
        set { OleDbType = FromDbType(value); }
    }

    public override void ResetDbType()
    {
        m_TypeSet = false;
        m_OleDbType = OleDbType.VarWChar;
    }

    public override ParameterDirection Direction { get; set; }
    public override bool IsNullable { get; set; }

    public override string ParameterName
    {
        get { return m_ParameterName; }
        set { m_ParameterName = value ?? ""; }
    }

    public override int Size { get; set; }

    public override string SourceColumn
    {
        get { return m_SourceColumn; }
        set { m_SourceColumn = value ?? ""; }
    }

    public override bool SourceColumnNullMapping { get; set; }
    public override DataRowVersion SourceVersion { get; set; }

    public override object Value
    {
        get { return m_Value; }
        set { m_Value = value; }
    }

    public override string ToString()
    {
        return ParameterName;
    }

    /// <summary>The value as SQLite stores it for this parameter's type; Nothing and DBNull become NULL.</summary>
    internal object BindValue()
    {
        object v = m_Value;
        if (v == null || v is DBNull) return DBNull.Value;

        CultureInfo culture = CultureInfo.CurrentCulture;
        // Conversions use the current culture. For example, a Double parameter holding the string
        // "1.5" becomes 15 under a culture whose decimal mark is a comma, because the dot is then
        // read as a group separator. Single is widened to double, and a Guid string that does not
        // parse throws FormatException.
        switch (OleDbType)
        {
            case OleDbType.Integer:
                return Convert.ToInt32(v, culture);
            case OleDbType.SmallInt:
                return Convert.ToInt16(v, culture);
            case OleDbType.TinyInt:
            case OleDbType.UnsignedTinyInt:
                return Convert.ToByte(v, culture);
            case OleDbType.BigInt:
                return Convert.ToInt64(v, culture);
            case OleDbType.Single:
            case OleDbType.Double:
                return Convert.ToDouble(v, culture);
            case OleDbType.Currency:
            case OleDbType.Decimal:
            case OleDbType.Numeric:
                return Convert.ToDecimal(v, culture);
            case OleDbType.Boolean:
                return Convert.ToBoolean(v, culture);
            case OleDbType.Date:
            case OleDbType.DBDate:
            case OleDbType.DBTimeStamp:
                return Convert.ToDateTime(v, culture);
            case OleDbType.Char:
            case OleDbType.WChar:
            case OleDbType.VarChar:
            case OleDbType.VarWChar:
            case OleDbType.LongVarChar:
            case OleDbType.LongVarWChar:
                return Convert.ToString(v, culture);
            case OleDbType.Guid:
                return v is Guid ? v : new Guid(Convert.ToString(v, culture));
            default:
                return v;
        }
    }

    /// <summary>The type OLE DB gives a parameter from its value when none was set.</summary>
    private static OleDbType InferType(object value)
    {
        if (value == null || value is DBNull) return OleDbType.Empty;
        switch (Type.GetTypeCode(value.GetType()))
        {
            case TypeCode.Boolean: return OleDbType.Boolean;
            case TypeCode.Byte: return OleDbType.UnsignedTinyInt;
            case TypeCode.SByte: return OleDbType.TinyInt;
            case TypeCode.Int16: return OleDbType.SmallInt;
            case TypeCode.Int32: return OleDbType.Integer;
            case TypeCode.Int64: return OleDbType.BigInt;
            case TypeCode.Single: return OleDbType.Single;
            case TypeCode.Double: return OleDbType.Double;
            case TypeCode.Decimal: return OleDbType.Decimal;
            case TypeCode.DateTime: return OleDbType.DBTimeStamp;
            case TypeCode.Char:
            case TypeCode.String: return OleDbType.VarWChar;
        }
        if (value is Guid) return OleDbType.Guid;
        if (value is byte[]) return OleDbType.VarBinary;
        return OleDbType.Empty;
    }

    private static DbType ToDbType(OleDbType t)
    {
        switch (t)
        {
            case OleDbType.SmallInt: return DbType.Int16;
            case OleDbType.Integer: return DbType.Int32;
            case OleDbType.Single: return DbType.Single;
            case OleDbType.Double: return DbType.Double;
            case OleDbType.Currency: return DbType.Currency;
            case OleDbType.Date:
            case OleDbType.DBTimeStamp: return DbType.DateTime;
            case OleDbType.DBDate: return DbType.Date;
            case OleDbType.Boolean: return DbType.Boolean;
            case OleDbType.Decimal:
            case OleDbType.Numeric: return DbType.Decimal;
            case OleDbType.TinyInt: return DbType.SByte;
            case OleDbType.UnsignedTinyInt: return DbType.Byte;
            case OleDbType.BigInt: return DbType.Int64;
            case OleDbType.Guid: return DbType.Guid;
            case OleDbType.Binary:
            case OleDbType.VarBinary:
            case OleDbType.LongVarBinary: return DbType.Binary;
            case OleDbType.Char:
            case OleDbType.VarChar:
            case OleDbType.LongVarChar: return DbType.AnsiString;
            case OleDbType.Empty: return DbType.Object;
            default: return DbType.String;
        }
    }

    private static OleDbType FromDbType(DbType t)
    {
        switch (t)
        {
            case DbType.Int16: return OleDbType.SmallInt;
            case DbType.Int32: return OleDbType.Integer;
            case DbType.Int64: return OleDbType.BigInt;
            case DbType.Single: return OleDbType.Single;
            case DbType.Double: return OleDbType.Double;
            case DbType.Currency: return OleDbType.Currency;
            case DbType.Decimal: return OleDbType.Decimal;
            case DbType.Date: return OleDbType.DBDate;
            case DbType.DateTime:
            case DbType.DateTime2: return OleDbType.DBTimeStamp;
            case DbType.Boolean: return OleDbType.Boolean;
            case DbType.Byte: return OleDbType.UnsignedTinyInt;
            case DbType.SByte: return OleDbType.TinyInt;
            case DbType.Guid: return OleDbType.Guid;
            case DbType.Binary: return OleDbType.VarBinary;
            case DbType.AnsiString: return OleDbType.VarChar;
            case DbType.AnsiStringFixedLength: return OleDbType.Char;
            case DbType.StringFixedLength: return OleDbType.WChar;
            default: return OleDbType.VarWChar;
        }
    }
}
