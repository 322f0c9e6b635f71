// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbParameterCollection, the parameters of an OleDbCommand
// in the order of the ? markers they fill.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;

/// <summary>
/// Keeps parameters in one list whose order is the binding order. Names are found by a
/// case-insensitive ordinal scan, and the object-typed members go through Cast.
/// </summary>
public sealed class OleDbParameterCollection : DbParameterCollection
{
    private readonly List<OleDbParameter> m_Items = new List<OleDbParameter>();
    private readonly object m_SyncRoot = new object();

    internal OleDbParameterCollection()
    {
    }

    public new OleDbParameter this[int index]
    {
        get { return m_Items[index]; }
        set { m_Items[index] = value; }
    }

    public new OleDbParameter this[string parameterName]
    {
        get { return m_Items[IndexOrThrow(parameterName)]; }
        set { m_Items[IndexOrThrow(parameterName)] = value; }
    }

    public OleDbParameter Add(OleDbParameter value)
    {
        if (value == null) throw new ArgumentNullException("value");
        // Unlike the framework collection, this stub does not reject a parameter already held by
        // another collection, and it does not name an unnamed one Parameter1, Parameter2 and so
        // on.
        m_Items.Add(value);
        return value;
    }

    public OleDbParameter Add(string parameterName, OleDbType oleDbType)
    {
        return Add(new OleDbParameter(parameterName, oleDbType));
    }

    public OleDbParameter Add(string parameterName, OleDbType oleDbType, int size)
    {
        return Add(new OleDbParameter(parameterName, oleDbType, size));
    }

    public OleDbParameter Add(string parameterName, OleDbType oleDbType, int size, string sourceColumn)
    {
        return Add(new OleDbParameter(parameterName, oleDbType, size, sourceColumn));
    }

    public OleDbParameter AddWithValue(string parameterName, object value)
    {
        return Add(new OleDbParameter(parameterName, value));
    }

    public override int Add(object value)
    {
        Add(Cast(value));
        return m_Items.Count - 1;
    }

    public override void AddRange(Array values)
    {
        foreach (object value in values) Add(value);
    }

    public override void Clear()
    {
        m_Items.Clear();
    }

    public override bool Contains(object value)
    {
        return value is OleDbParameter && m_Items.Contains((OleDbParameter)value);
    }

    public override bool Contains(string value)
    {
        return IndexOf(value) >= 0;
    }

    public override void CopyTo(Array array, int index)
    {
        ((ICollection)m_Items).CopyTo(array, index);
    }

    public override int Count
    {
        get { return m_Items.Count; }
    }

    public override IEnumerator GetEnumerator()
    {
        return m_Items.GetEnumerator();
    }

    protected override DbParameter GetParameter(int index)
    {
        return m_Items[index];
    }

    protected override DbParameter GetParameter(string parameterName)
    {
        return m_Items[IndexOrThrow(parameterName)];
    }

    public override int IndexOf(object value)
    {
        return value is OleDbParameter ? m_Items.IndexOf((OleDbParameter)value) : -1;
    }

    public override int IndexOf(string parameterName)
    {
        for (int i = 0; i < m_Items.Count; i++)
        {
            if (string.Equals(m_Items[i].ParameterName, parameterName, StringComparison.OrdinalIgnoreCase)) return i;
        }
        return -1;
    }

    public override void Insert(int index, object value)
    {
        m_Items.Insert(index, Cast(value));
    }

    public override void Remove(object value)
    {
        // A parameter that is not in the list is silently ignored here, whereas the framework
        // throws ArgumentException.
        m_Items.Remove(Cast(value));
    }

    public override void RemoveAt(int index)
    {
        m_Items.RemoveAt(index);
    }

    public override void RemoveAt(string parameterName)
    {
        m_Items.RemoveAt(IndexOrThrow(parameterName));
    }

    protected override void SetParameter(int index, DbParameter value)
    {
        m_Items[index] = Cast(value);
    }

    protected override void SetParameter(string parameterName, DbParameter value)
    {
        m_Items[IndexOrThrow(parameterName)] = Cast(value);
    }

    public override object SyncRoot
    {
        get { return m_SyncRoot; }
    }

    private int IndexOrThrow(string parameterName)
    {
        int index = IndexOf(parameterName);
        if (index < 0)
        {
            throw new IndexOutOfRangeException("An OleDbParameter with ParameterName '" + parameterName + "' is not contained by this OleDbParameterCollection.");
        }
        return index;
    }

    private static OleDbParameter Cast(object value)
    {
        if (value == null) throw new ArgumentNullException("value");
        OleDbParameter p = value as OleDbParameter;
        if (p == null) throw new InvalidCastException("The OleDbParameterCollection only accepts non-null OleDbParameter type objects, not " + value.GetType().Name + " objects.");
        return p;
    }
}
