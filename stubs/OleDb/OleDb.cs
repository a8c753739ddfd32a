// Stand-in for System.Data.OleDb (Mono's throws NotImplementedException), compiled into
// GetAddress: only the members it calls. Provider=Microsoft.Jet.OLEDB.4.0 hands on to SQLite
// (Mono.Data.Sqlite) on the Data Source file, ignoring the Jet password; any other provider
// (SQLOLEDB, SQLNCLI) to System.Data.SqlClient with the remaining connection string keys.
// Positional ? placeholders outside quotes become @p0, @p1... bound in the order added.
using System.Collections.Generic;
using System.Data.Common;
using System.Text;

namespace System.Data.OleDb
{
    /// <summary>
    /// Opens a SQLite or SqlClient connection in place of an OLE DB provider and runs reader
    /// commands on it, with ? placeholders rewritten as numbered named parameters.
    /// </summary>
    internal class OleDbConnection
    {
        public string ConnectionString { get; set; }
        internal DbConnection Inner;

        public OleDbConnection(string connectionString) { ConnectionString = connectionString; }

        public void Open()
        {
            var b = new DbConnectionStringBuilder { ConnectionString = ConnectionString };
            string provider = (string)b["Provider"];
            b.Remove("Provider");
            if (provider.StartsWith("Microsoft.Jet", StringComparison.OrdinalIgnoreCase))
            {
                var s = new DbConnectionStringBuilder();
                s["Data Source"] = ((string)b["Data Source"]).Replace('\\', IO.Path.DirectorySeparatorChar);
                s["FailIfMissing"] = "True";
                Inner = new Mono.Data.Sqlite.SqliteConnection(s.ConnectionString);
            }
            else
                Inner = new SqlClient.SqlConnection(b.ConnectionString);
            Inner.Open();
        }

        public void Close() { if (Inner != null) Inner.Close(); }
    }

    internal class OleDbParameterCollection
    {
        internal readonly List<object> Values = new List<object>();
        public void Add(string name, object value) { Values.Add(value); }
    }

    internal class OleDbCommand
    {
        private readonly string sql;
        private readonly OleDbConnection conn;
        public readonly OleDbParameterCollection Parameters = new OleDbParameterCollection();

        public OleDbCommand(string cmdText, OleDbConnection connection) { sql = cmdText; conn = connection; }

        public OleDbDataReader ExecuteReader()
        {
            // Inner is set only by Open, so calling this first gives a NullReferenceException
            // here, where the real class throws InvalidOperationException.
            DbCommand c = conn.Inner.CreateCommand();
            var t = new StringBuilder();
            int n = 0;
            char quote = '\0';
            foreach (char ch in sql)
            {
                if (quote != '\0') { if (ch == quote) quote = '\0'; }
                else if (ch == '\'' || ch == '"') quote = ch;
                else if (ch == '[') quote = ']';
                else if (ch == '?') { t.Append("@p").Append(n++); continue; }
                t.Append(ch);
            }
            c.CommandText = t.ToString();
            for (int i = 0; i < Parameters.Values.Count; i++)
            {
                DbParameter p = c.CreateParameter();
                p.ParameterName = "@p" + i;
                p.Value = Parameters.Values[i];
                c.Parameters.Add(p);
            }
            return new OleDbDataReader(c.ExecuteReader());
        }
    }

    internal class OleDbDataReader
    {
        private readonly DbDataReader r;
        internal OleDbDataReader(DbDataReader reader) { r = reader; }
        public bool HasRows { get { return r.HasRows; } }
        public int FieldCount { get { return r.FieldCount; } }
        public bool Read() { return r.Read(); }
        public object GetValue(int i) { return r.GetValue(i); }
    }
}
