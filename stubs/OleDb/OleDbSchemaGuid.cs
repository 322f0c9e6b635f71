// Stand-in for Jet OLE DB: System.Data.OleDb.OleDbSchemaGuid, the schema rowsets that
// OleDbConnection.GetOleDbSchemaTable returns. The stand-in serves the table list (Tables).
using System;

public sealed class OleDbSchemaGuid
{
    /// <summary>Tables and views of the data file (OLE DB's DBSCHEMA_TABLES).</summary>
    public static readonly Guid Tables = new Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d");
}
