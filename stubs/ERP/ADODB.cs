// Stand-in for ADODB's Recordset as the ERP's session serves it (ProgId ADODB.Recordset),
// written from what 003_JKOPTDetal calls: Open runs the query on the session's connection,
// Close releases its rows.
using System;
using System.Data;
using System.Data.Common;
using System.Runtime.InteropServices;

namespace ADODB
{
    public interface Recordset
    {
        void Open(object Source, object ActiveConnection, int CursorType = -1, int LockType = -1, int Options = -1);
        void Close();
    }

    [ProgId("ADODB.Recordset")]
    public class RecordsetClass : Recordset
    {
        internal DataTable Dane;

        /// <summary>
        /// Runs the SQL text Source on ActiveConnection (a session's Connection) and keeps its rows;
        /// cursor and lock type don't matter to a set read once.
        /// </summary>
        public void Open(object Source, object ActiveConnection, int CursorType = -1, int LockType = -1, int Options = -1)
        {
            DbConnection c = ActiveConnection as DbConnection
                ?? throw new COMException("Recordset.Open wymaga połączenia sesji (Connection).");
            bool otworz = c.State != ConnectionState.Open;
            if (otworz) c.Open();
            try
            {
                using (DbCommand cmd = c.CreateCommand())
                {
                    cmd.CommandText = Convert.ToString(Source);
                    var t = new DataTable();
                    using (DbDataReader r = cmd.ExecuteReader()) t.Load(r);
                    Dane = t;
                }
            }
            finally
            {
                if (otworz) c.Close();
            }
        }

        /// <summary>Releases the rows read by Open.</summary>
        public void Close() => Dane = null;
    }
}
