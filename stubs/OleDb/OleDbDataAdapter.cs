// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbDataAdapter. Fill runs the SelectCommand (an OleDbCommand
// of the stand-in) and loads its rows into a DataTable or DataSet, opening and closing the connection if it
// was closed; the rest is System.Data.Common.DbDataAdapter's.
using System.Data.Common;

public sealed class OleDbDataAdapter : DbDataAdapter
{
    public OleDbDataAdapter()
    {
    }

    public OleDbDataAdapter(OleDbCommand selectCommand)
    {
        SelectCommand = selectCommand;
    }

    public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
    {
        SelectCommand = new OleDbCommand(selectCommandText, selectConnection);
    }

    public OleDbDataAdapter(string selectCommandText, string selectConnectionString)
    {
        SelectCommand = new OleDbCommand(selectCommandText, new OleDbConnection(selectConnectionString));
    }

    public new OleDbCommand SelectCommand
    {
        get { return (OleDbCommand)base.SelectCommand; }
        set { base.SelectCommand = value; }
    }

    public new OleDbCommand InsertCommand
    {
        get { return (OleDbCommand)base.InsertCommand; }
        set { base.InsertCommand = value; }
    }

    public new OleDbCommand UpdateCommand
    {
        get { return (OleDbCommand)base.UpdateCommand; }
        set { base.UpdateCommand = value; }
    }

    public new OleDbCommand DeleteCommand
    {
        get { return (OleDbCommand)base.DeleteCommand; }
        set { base.DeleteCommand = value; }
    }
}
