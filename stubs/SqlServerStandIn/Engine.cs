// Stand-in for Microsoft SQL Server (TDS server over SQLite) for this project's tests and runs:
// databases as SQLite files, and the execution of T-SQL batches (statements, variables, IF/WHILE, DDL, backup/restore).
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

class Output
{
    public static readonly Output Null = new();
    public virtual void Rows(string[] names, string[] decl, List<object[]> rows) { }
    public virtual void Done(byte tok, ushort status, ushort cmd, long count) { }
    public virtual void Env(byte type, string nv, string ov) { }
    public virtual void TranEnv(byte type, long id) { }
}

sealed class Server
{
    public readonly string DataDir, SchemaDir;
    public readonly object Lock = new();
    public static readonly bool Log = Environment.GetEnvironmentVariable("SQLSTANDIN_LOG") == "1";
    public Server(string data, string schema) { DataDir = data; SchemaDir = schema; Directory.CreateDirectory(data); }

    public List<string> Files() => Directory.GetFiles(DataDir, "*.db").OrderBy(f => f, StringComparer.OrdinalIgnoreCase).ToList();
    public List<string> Names() => Files().Select(Path.GetFileNameWithoutExtension).ToList();
    /// <summary>
    /// A database's id here is its position in the name-sorted list of files, so ids shift when a
    /// database is added or removed; SQL Server keeps a database_id fixed for the life of the
    /// database.
    /// </summary>
    public object DbId(string name) { int i = Names().FindIndex(n => n.Equals(name, StringComparison.OrdinalIgnoreCase)); return i < 0 ? null : (object)(long)(i + 1); }
    public string Find(string name) => Files().FirstOrDefault(f => Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase));

    // The path of a database's file; made the first time it is asked for, from <schemaDir>/<name>.sql when there is one.
    public string EnsureDb(string name, bool empty = false)
    {
        lock (Lock)
        {
            var p = Find(name);
            if (p != null) return p;
            p = Path.Combine(DataDir, name + ".db");
            var script = Directory.Exists(SchemaDir) ? Directory.GetFiles(SchemaDir, "*.sql").FirstOrDefault(f => Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase)) : null;
            if (script == null && !empty && !name.Equals("master", StringComparison.OrdinalIgnoreCase))
                throw new SqlError(4060, $"Cannot open database \"{name}\" requested by the login. The login failed.") { Class = 11 };
            var tmp = p + ".creating";
            foreach (var f in new[] { tmp, tmp + "-wal", tmp + "-shm" }) File.Delete(f);
            var s = new Session(this) { Creating = true };
            s.OpenPath(tmp, name);
            if (script != null)
                foreach (var batch in Regex.Split(File.ReadAllText(script), @"^[ \t]*GO[ \t]*(?:--[^\n]*)?\r?$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                {
                    if (string.IsNullOrWhiteSpace(batch)) continue;
                    try { s.Batch(batch, null, false); }
                    catch (Exception e) { Console.Error.WriteLine($"{Path.GetFileName(script)}: {e.Message}\n    in: {batch.Trim()[..Math.Min(300, batch.Trim().Length)]}"); }
                }
            s.Close();
            File.Move(tmp, p);
            Console.WriteLine($"created database {name} ({p})" + (script != null ? " from " + script : ""));
            return p;
        }
    }
}

sealed class Session
{
    public readonly Server Srv;
    public Output Out = Output.Null;
    public string LoginDb, Db;
    public SqliteConnection C;
    public bool Creating, NoCount;
    public int TranCount;
    long tranId, tranSeq, rowCount;
    object identity;
    bool rpc;
    Dictionary<string, object> vars = new();
    Dictionary<string, string> varTypes = new();
    readonly Dictionary<string, string> attached = new(StringComparer.OrdinalIgnoreCase);
    static readonly HashSet<string> Starts = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT","INSERT","UPDATE","DELETE","CREATE","ALTER","DROP","DECLARE","SET","USE","BACKUP","RESTORE","EXEC","EXECUTE","IF","WHILE",
        "BEGIN","END","ELSE","PRINT","KILL","TRUNCATE","RETURN","COMMIT","ROLLBACK","SAVE","GRANT","DENY","REVOKE","RAISERROR","DBCC","CHECKPOINT","MERGE" };

    /// <summary>
    /// Unlike SQL Server's catalog, object ids here are the object names, every object is in schema
    /// dbo with schema id and uid 1, sysprocesses stays empty, and sysdatabases is refilled from
    /// the data folder's files by Cmd before commands the translator flags.
    /// </summary>
    const string SysViews = @"
CREATE TEMP TABLE tsql_linked (name TEXT COLLATE NOCASE);
CREATE TEMP VIEW tsql_objs AS SELECT name COLLATE CI AS oname, CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS otype FROM main.sqlite_master
  WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND substr(name,1,9) <> '__standin' UNION ALL SELECT name, 'V' FROM temp.tsql_linked;
CREATE TEMP VIEW sysobjects AS SELECT oname AS id, oname AS name, otype AS xtype, otype AS type, 1 AS uid, 0 AS parent_obj FROM tsql_objs;
CREATE TEMP VIEW sys_objects AS SELECT oname AS object_id, oname AS name, otype AS type, CASE otype WHEN 'U' THEN 'USER_TABLE' ELSE 'VIEW' END AS type_desc, 1 AS schema_id FROM tsql_objs;
CREATE TEMP VIEW sys_tables AS SELECT * FROM sys_objects WHERE type = 'U';
CREATE TEMP VIEW sys_views AS SELECT * FROM sys_objects WHERE type = 'V';
CREATE TEMP VIEW information_schema_tables AS SELECT tsql_dbname() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, oname AS TABLE_NAME,
  CASE otype WHEN 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM tsql_objs;
CREATE TEMP VIEW information_schema_columns AS SELECT tsql_dbname() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.oname AS TABLE_NAME, p.name COLLATE CI AS COLUMN_NAME,
  p.cid + 1 AS ORDINAL_POSITION, lower(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END) COLLATE CI AS DATA_TYPE, CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE FROM tsql_objs o JOIN pragma_table_info(o.oname) p;
CREATE TEMP VIEW sys_columns AS SELECT TABLE_NAME AS object_id, COLUMN_NAME AS name, ORDINAL_POSITION AS column_id FROM information_schema_columns;
CREATE TEMP TABLE sysprocesses (spid INTEGER, dbid INTEGER, loginame TEXT, hostname TEXT, program_name TEXT, status TEXT);
CREATE TEMP TABLE sysdatabases (name TEXT COLLATE NOCASE, dbid INTEGER, database_id INTEGER, filename TEXT);";

    public Session(Server srv) { Srv = srv; }

    public void Use(string db) { var p = Srv.EnsureDb(db); OpenPath(p, Path.GetFileNameWithoutExtension(p)); }

    public void OpenPath(string path, string name)
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = path, Pooling = false, DefaultTimeout = 30 }.ToString());
        c.Open();
        Fn.Register(c, this);
        Run(c, "PRAGMA journal_mode=WAL; PRAGMA synchronous=NORMAL; PRAGMA busy_timeout=30000; PRAGMA foreign_keys=ON;" + SysViews);
        C?.Dispose(); C = c; Db = name; attached.Clear();
        try
        {
            using var cmd = new SqliteCommand("SELECT name, dbs, sql FROM __standin_linked", c);
            using var r = cmd.ExecuteReader();
            var views = new List<(string, string, string)>();
            while (r.Read()) views.Add((r.GetString(0), r.GetString(1), r.GetString(2)));
            r.Close();
            foreach (var (n, dbs, sql) in views)
            {
                foreach (var d in dbs.Split(',', StringSplitOptions.RemoveEmptyEntries)) Attach(d);
                Run(c, $"CREATE TEMP VIEW IF NOT EXISTS {Lexer.Q(n)}{sql}; INSERT INTO tsql_linked VALUES ({Lexer.Lit(n)})");
            }
        }
        catch (SqliteException) { }
    }

    public void Close() { C?.Dispose(); C = null; }

    static int Run(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = new SqliteCommand(sql, c);
        foreach (var (k, v) in ps) cmd.Parameters.AddWithValue(k, v ?? DBNull.Value);
        return cmd.ExecuteNonQuery();
    }

    public string Attach(string db)
    {
        if (db.Equals(Db, StringComparison.OrdinalIgnoreCase)) return "main";
        if (!attached.ContainsKey(db))
        {
            var p = Srv.EnsureDb(db);
            Run(C, $"ATTACH DATABASE @p AS {Lexer.Q(db)}", ("@p", p));
            attached[db] = p;
        }
        return db;
    }

    public void Reset()
    {
        if (TranCount > 0 && !Auto()) Run(C, "ROLLBACK");
        TranCount = 0; NoCount = false;
        if (LoginDb != null && !LoginDb.Equals(Db, StringComparison.OrdinalIgnoreCase)) { var old = Db; Use(LoginDb); Out.Env(1, Db, old); }
    }

    bool Auto() => SQLitePCL.raw.sqlite3_get_autocommit(C.Handle) != 0;

    // ---- batches ----
    sealed class Node { public string Kind; public List<Tok> T, Cond; public Node A, B; public List<Node> Body; }

    public void Batch(string sql, Dictionary<string, object> prms, bool rpcMode)
    {
        rpc = rpcMode; vars = prms ?? new(); varTypes = new();
        if (Server.Log) Console.WriteLine($"[{Db}] {sql}");
        try { RunNodes(Parse(Lexer.Lex(sql))); }
        finally
        {
            if (TranCount > 0 && Auto()) { TranCount = 0; Out.TranEnv(10, tranId); }
        }
    }

    List<Node> Parse(List<Tok> t)
    {
        var r = new List<Node>(); int i = 0;
        while (i < t.Count) { var n = Stmt(t, ref i); if (n != null) r.Add(n); }
        return r;
    }

    bool RunNodes(List<Node> ns) { foreach (var n in ns) if (!Exec(n)) return false; return true; }

    Node Stmt(List<Tok> t, ref int i)
    {
        while (i < t.Count && t[i].Op(";")) i++;
        if (i >= t.Count) return null;
        var x = t[i];
        if (x.Is("IF", "WHILE"))
        {
            int s = ++i; i = End(t, i, null);
            var n = new Node { Kind = x.U, Cond = t.GetRange(s, i - s) };
            n.A = Stmt(t, ref i);
            while (i < t.Count && t[i].Op(";")) i++;
            if (x.Is("IF") && i < t.Count && t[i].Is("ELSE")) { i++; n.B = Stmt(t, ref i); }
            return n;
        }
        if (x.Is("BEGIN") && !(i + 1 < t.Count && t[i + 1].Is("TRAN", "TRANSACTION", "DISTRIBUTED")))
        {
            i++; var body = new List<Node>();
            while (i < t.Count && !t[i].Is("END")) { var n = Stmt(t, ref i); if (n != null) body.Add(n); while (i < t.Count && t[i].Op(";")) i++; }
            i++;
            return new Node { Kind = "BLOCK", Body = body };
        }
        if (x.Is("END", "ELSE")) throw new SqlError(156, $"Incorrect syntax near the keyword '{x.T}'.");
        int st = i; i = End(t, i + 1, x);
        var r = new Node { Kind = "S", T = t.GetRange(st, i - st) };
        if (i < t.Count && t[i].Op(";")) i++;
        return r;
    }

    // Where the statement that began with `first` ends: T-SQL needs no ';' between statements.
    static int End(List<Tok> t, int i, Tok first)
    {
        string f = first?.U;
        if (f is "CREATE" or "ALTER" && i < t.Count && (t[i].Is("PROC", "PROCEDURE", "FUNCTION", "TRIGGER") || t[i].Is("OR"))) return t.Count;
        bool view = f is "CREATE" or "ALTER" && i < t.Count && t[i].Is("VIEW"), sel = f == "SELECT", values = false;
        int d = 0, cs = 0;
        for (int k = i; k < t.Count; k++)
        {
            var x = t[k];
            if (x.Op("(")) { d++; continue; }
            if (x.Op(")")) { d--; continue; }
            if (d > 0) continue;
            if (x.Op(";")) return k;
            if (x.Is("CASE")) { cs++; continue; }
            if (x.Is("END") && cs > 0) { cs--; continue; }
            if (x.Is("VALUES")) values = true;
            if (cs > 0 || x.K != K.Word || !Starts.Contains(x.T)) continue;
            var prev = t[k - 1];
            switch (x.U)
            {
                case "SELECT":
                    if (prev.Is("UNION", "ALL", "EXCEPT", "INTERSECT") || (f is "INSERT" or "WITH" or "DECLARE" && !sel && !values) || (view && !sel)) { sel = true; continue; }
                    break;
                case "SET": if (f is "UPDATE" or "ALTER") continue; break;
                case "DROP": if (f == "ALTER") continue; break;
                case "ALTER": if (f == "ALTER" && k + 1 < t.Count && t[k + 1].Is("COLUMN")) continue; break;
                case "INSERT": case "UPDATE": case "DELETE": if (prev.Is("ON", "FOR", "AFTER", "OF") || prev.Op(",")) continue; break;
            }
            return k;
        }
        return t.Count;
    }

    bool Exec(Node n)
    {
        switch (n.Kind)
        {
            case "IF": return Cond(n.Cond) ? Exec(n.A) : n.B == null || Exec(n.B);
            case "WHILE":
                // SQL Server puts no cap on loop iterations; here, after 100001 runs of the body,
                // a condition that still holds ends the batch with error 50000.
                for (int g = 0; Cond(n.Cond); g++) { if (g > 100000) throw new SqlError(50000, "WHILE loop ran too long."); if (!Exec(n.A)) return false; }
                return true;
            case "BLOCK": return RunNodes(n.Body);
        }
        return Simple(n.T);
    }

    bool Cond(List<Tok> c) { var tr = new Tr(this); return Fn.Conv("bigint", Scalar(tr, "SELECT CASE WHEN " + tr.Seq(c) + " THEN 1 ELSE 0 END")) is 1L; }

    SqliteCommand Cmd(Tr tr, string sql)
    {
        if (Server.Log) Console.WriteLine("  -> " + sql);
        if (tr.Databases)
        {
            Run(C, "DELETE FROM temp.sysdatabases");
            var files = Srv.Files();
            for (int k = 0; k < files.Count; k++)
                Run(C, "INSERT INTO temp.sysdatabases VALUES (@n, @i, @i, @f)", ("@n", Path.GetFileNameWithoutExtension(files[k])), ("@i", k + 1),
                    ("@f", Path.DirectorySeparatorChar == '/' ? files[k].Replace('/', '\\') : files[k]));
        }
        var cmd = new SqliteCommand(sql, C);
        foreach (var v in tr.Vars)
        {
            object val = v switch
            {
                "@__identity" => identity, "@__rowcount" => rowCount, "@__trancount" => (long)TranCount, "@__error" => 0L, "@__spid" => 51L,
                "@__version" => "Microsoft SQL Server 2022 (stand-in over SQLite)", "@__servername" => Environment.MachineName,
                _ => vars.TryGetValue(v, out var x) || varTypes.ContainsKey(v) ? x : throw new SqlError(137, $"Must declare the scalar variable \"{v}\".")
            };
            cmd.Parameters.AddWithValue(v, val ?? DBNull.Value);
        }
        return cmd;
    }

    object Scalar(Tr tr, string sql) { using var cmd = Cmd(tr, sql); return Fn.N(cmd.ExecuteScalar()); }
    int NonQuery(Tr tr, string sql) { using var cmd = Cmd(tr, sql); return cmd.ExecuteNonQuery(); }
    object Eval(List<Tok> t, int a, int e)
    {
        if (e - a == 1 && t[a].K == K.Word && !t[a].Is("NULL")) return t[a].T;
        var tr = new Tr(this); return Scalar(tr, "SELECT " + tr.Seq(t, a, e));
    }
    void Done(ushort cmd = 0, long? count = null) => Out.Done(rpc ? (byte)0xFF : (byte)0xFD, (ushort)(count != null && !NoCount ? 0x10 : 0), cmd, count ?? 0);

    List<object[]> Query(Tr tr, string sql, out string[] names, out string[] decl)
    {
        using var cmd = Cmd(tr, sql);
        using var r = cmd.ExecuteReader();
        int n = r.FieldCount;
        names = new string[n]; decl = new string[n];
        for (int k = 0; k < n; k++)
        {
            var nm = r.GetName(k);
            // An expression without an alias has no name in SQL Server (SQLite names it by its text).
            names[k] = (nm.IndexOfAny(new[] { '(', '\'' }) >= 0 || nm.StartsWith('@') || nm.Length == 0 || char.IsDigit(nm[0]) || nm == "NULL") && !sql.Contains(Lexer.Q(nm)) ? "" : nm;
            decl[k] = r.GetDataTypeName(k);
        }
        var rows = new List<object[]>();
        while (r.Read()) { var row = new object[n]; for (int k = 0; k < n; k++) row[k] = r.IsDBNull(k) ? null : r.GetValue(k); rows.Add(row); }
        return rows;
    }

    void Select(Tr tr, string sql)
    {
        var rows = Query(tr, sql, out var names, out var decl);
        rowCount = rows.Count;
        if (names.Length > 0) Out.Rows(names, decl, rows);
        Done(0xC1, rows.Count);
    }

    // ---- statements ----
    bool Simple(List<Tok> t)
    {
        var tr = new Tr(this);
        switch (t[0].U)
        {
            case "SELECT": case "WITH":
                if (t.Count > 2 && t[1].K == K.Var && !t[1].T.StartsWith("@@") && t[2].Op("=")) SelectAssign(t); else Select(tr, tr.Seq(t));
                break;
            case "INSERT": case "UPDATE": case "DELETE": case "MERGE": Dml(t); break;
            case "DECLARE":
                foreach (var (s, e) in Lexer.Split(t, 1, t.Count))
                {
                    string v = t[s].T.ToLowerInvariant(); int k = s + 1; if (t[k].Is("AS")) k++;
                    int eq = k; while (eq < e && !t[eq].Op("=")) eq++;
                    string ty = Tr.TypeText(t, k, eq);
                    if (ty.StartsWith("table") || ty.StartsWith("cursor")) throw new SqlError(50000, "Table and cursor variables are not supported by the stand-in.");
                    varTypes[v] = ty; vars[v] = eq < e ? Fn.Conv(ty, Eval(t, eq + 1, e)) : null;
                }
                break;
            case "SET":
                if (t.Count > 2 && t[1].K == K.Var && (t[2].Op("=") || t[2].Op("+=") || t[2].Op("-=")))
                {
                    string v = t[1].T.ToLowerInvariant();
                    if (!varTypes.ContainsKey(v) && !vars.ContainsKey(v)) throw new SqlError(137, $"Must declare the scalar variable \"{t[1].T}\".");
                    object val = Eval(t, 3, t.Count);
                    if (t[2].T == "+=") val = Fn.Plus(vars[v], val);
                    if (t[2].T == "-=") val = Fn.Plus(vars[v], Fn.N(val) is long l ? -l : Fn.N(val) is double dd ? -dd : val);
                    vars[v] = varTypes.TryGetValue(v, out var ty) ? Fn.Conv(ty, val) : val;
                }
                else if (t.Count > 2 && t[1].Is("NOCOUNT")) NoCount = t[2].Is("ON");
                break;
            case "USE":
                string db = t[1].T;
                if (!Creating && !db.Equals(Db, StringComparison.OrdinalIgnoreCase))
                {
                    if (TranCount > 0) throw new SqlError(226, "USE statement not allowed within multi-statement transaction.");
                    var old = Db; Use(db); Out.Env(1, Db, old);
                }
                Done();
                break;
            case "BEGIN": Begin(); Done(); break;
            case "COMMIT": Commit(); Done(); break;
            case "ROLLBACK": Rollback(); Done(); break;
            case "EXEC": case "EXECUTE": ExecProc(t); break;
            case "BACKUP": case "RESTORE": BackupRestore(t); Done(); break;
            case "RETURN": return false;
            case "RAISERROR":
                var ra = Lexer.Split(t, 2, Lexer.Close(t, 1));
                var sev = ra.Count > 1 ? Fn.Conv("int", Eval(t, ra[1].s, ra[1].e)) : 16L;
                // Unlike RAISERROR in SQL Server, no arguments are substituted into the message,
                // severity 10 or lower sends nothing at all rather than an informational message,
                // and severities above 16 are reported as 16.
                if (sev is long sv && sv > 10) throw new SqlError(50000, Fn.Str(Eval(t, ra[0].s, ra[0].e))) { Class = (byte)Math.Min(sv, 16) };
                break;
            // TRUNCATE TABLE becomes DELETE FROM, so unlike SQL Server an identity column's
            // counter is not reset.
            case "TRUNCATE": { int i = 2; NonQuery(tr, "DELETE FROM " + tr.ReadName(t, ref i).full); Done(); break; }
            case "CREATE": Create(t); Done(); break;
            case "ALTER": Alter(t); Done(); break;
            case "DROP": Drop(t); Done(); break;
            // These are accepted and do nothing: PRINT sends no message, GRANT, DENY and REVOKE
            // change no permissions, SAVE sets no savepoint and KILL ends no session, all of which
            // SQL Server would do.
            case "KILL": case "PRINT": case "GRANT": case "DENY": case "REVOKE": case "DBCC": case "CHECKPOINT": case "SAVE": Done(); break;
            default: throw new SqlError(102, $"Incorrect syntax near '{t[0].T}'.");
        }
        return true;
    }

    void SelectAssign(List<Tok> t)
    {
        int from = Lexer.Find(t, 1, t.Count, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION");
        if (from < 0) from = t.Count;
        var names = new List<string>(); var nt = new List<Tok> { t[0] };
        foreach (var (s, e) in Lexer.Split(t, 1, from))
        {
            names.Add(t[s].T.ToLowerInvariant());
            if (nt.Count > 1) nt.Add(new Tok(K.Op, ","));
            nt.AddRange(t.GetRange(s + 2, e - s - 2));
        }
        nt.AddRange(t.GetRange(from, t.Count - from));
        var tr = new Tr(this);
        foreach (var row in Query(tr, tr.Seq(nt), out _, out _))
            for (int k = 0; k < names.Count; k++)
            {
                if (!varTypes.ContainsKey(names[k]) && !vars.ContainsKey(names[k])) throw new SqlError(137, $"Must declare the scalar variable \"{names[k]}\".");
                vars[names[k]] = varTypes.TryGetValue(names[k], out var ty) ? Fn.Conv(ty, row[k]) : row[k];
            }
    }

    void Dml(List<Tok> t)
    {
        t = new List<Tok>(t);
        if (t[0].Is("INSERT") && !t[1].Is("INTO")) t.Insert(1, new Tok(K.Word, "INTO"));
        if (t[0].Is("DELETE") && !t[1].Is("FROM")) t.Insert(1, new Tok(K.Word, "FROM"));
        var tr = new Tr(this);
        string sql = tr.Seq(t);
        // Outside a transaction the write lock is taken first, so a writer waits for another instead of failing on a stale snapshot.
        bool own = Auto();
        if (own) Run(C, "BEGIN IMMEDIATE");
        int n;
        try { n = NonQuery(tr, sql); if (own) Run(C, "COMMIT"); }
        catch { if (own && !Auto()) Run(C, "ROLLBACK"); throw; }
        rowCount = n;
        if (t[0].Is("INSERT") && n > 0)
        {
            int i = 2; var name = new Tr(this).ReadName(t, ref i).name;
            try { identity = Scalar(tr, $"SELECT CASE WHEN EXISTS (SELECT 1 FROM sqlite_sequence WHERE name = {Lexer.Lit(name)} COLLATE NOCASE) THEN last_insert_rowid() END") ?? identity; }
            catch (SqliteException) { }
        }
        Done(t[0].U switch { "INSERT" => 0xC3, "UPDATE" => 0xC5, "DELETE" => 0xC4, _ => 0 }, n);
    }

    public void Begin()
    {
        if (TranCount++ == 0) { Run(C, "BEGIN IMMEDIATE"); tranId = ++tranSeq; Out.TranEnv(8, tranId); }
    }

    public void Commit()
    {
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--TranCount == 0) { if (!Auto()) Run(C, "COMMIT"); Out.TranEnv(9, tranId); }
    }

    public void Rollback()
    {
        if (TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        // Because SAVE sets no savepoint, ROLLBACK with a savepoint name still undoes the whole
        // transaction and zeroes the count, where SQL Server would undo only back to the
        // savepoint.
        TranCount = 0; if (!Auto()) Run(C, "ROLLBACK"); Out.TranEnv(10, tranId);
    }

    void Nested(string sql, Dictionary<string, object> v)
    {
        var (sv, st) = (vars, varTypes);
        vars = v; varTypes = new();
        try { RunNodes(Parse(Lexer.Lex(sql))); } finally { vars = sv; varTypes = st; }
    }

    void ExecProc(List<Tok> t)
    {
        int i = 1;
        if (t[i].Op("(")) { int e = Lexer.Close(t, i); Nested(Fn.Str(Eval(t, i + 1, e)), new()); return; }
        if (t[i].K == K.Var && t[i + 1].Op("=")) i += 2;
        while (i + 2 < t.Count && t[i + 1].Op(".")) i += t[i + 2].Op(".") ? 3 : 2;
        string proc = t[i++].T.ToLowerInvariant();
        var args = new List<object>(); var named = new Dictionary<string, object>();
        foreach (var (s, e) in Lexer.Split(t, i, t.Count))
        {
            if (e - s > 2 && t[s].K == K.Var && t[s + 1].Op("=")) named[t[s].T.ToLowerInvariant()] = Eval(t, s + 2, e);
            else args.Add(Eval(t, s, e));
        }
        switch (proc)
        {
            case "sp_executesql":
                var inner = new Dictionary<string, object>(named);
                Nested(Fn.Str(args.Count > 0 ? args[0] : named.GetValueOrDefault("@stmt")), inner);
                break;
            case "sp_addlinkedserver": case "sp_addlinkedsrvlogin": case "sp_dropserver": case "sp_droplinkedsrvlogin": case "sp_serveroption":
                // A linked server here is another database of this stand-in, reached by name: nothing to register.
                Out.Rows(new[] { "" }, new[] { "int" }, new List<object[]> { new object[] { 0L } });
                Done(0xC1, 1);
                break;
            case "sp_rename":
                string from = Fn.Str(args.ElementAtOrDefault(0) ?? named.GetValueOrDefault("@objname")), to = Fn.Str(args.ElementAtOrDefault(1) ?? named.GetValueOrDefault("@newname"));
                string kind = Fn.Str(args.ElementAtOrDefault(2) ?? named.GetValueOrDefault("@objtype"));
                var parts = from.Split('.').Select(p => p.Trim('[', ']')).ToArray();
                if ("column".Equals(kind, StringComparison.OrdinalIgnoreCase)) Run(C, $"ALTER TABLE {Lexer.Q(parts[^2])} RENAME COLUMN {Lexer.Q(parts[^1])} TO {Lexer.Q(to)}");
                else Run(C, $"ALTER TABLE {Lexer.Q(parts[^1])} RENAME TO {Lexer.Q(to)}");
                Done();
                break;
            case "sp_refreshview": case "sp_configure": case "sp_changedbowner": case "sp_dboption": Done(); break;
            default: throw new SqlError(2812, $"Could not find stored procedure '{proc}'.");
        }
    }

    // BACKUP DATABASE x TO DISK = path copies the database's file; RESTORE DATABASE x FROM DISK = path puts it back.
    void BackupRestore(List<Tok> t)
    {
        bool backup = t[0].Is("BACKUP");
        object name = t[2].K == K.Var ? Eval(t, 2, 3) : t[2].T;
        int disk = Lexer.Find(t, 3, t.Count, "DISK"), with = Lexer.Find(t, disk, t.Count, "WITH");
        string file = Fn.Str(Eval(t, disk + 2, with < 0 ? t.Count : with));
        if (Path.DirectorySeparatorChar == '/') file = file.Replace('\\', '/');
        string db = Fn.Str(name);
        lock (Srv.Lock)
        {
            if (backup)
            {
                string src = Srv.EnsureDb(db);
                if (File.Exists(file)) File.Delete(file);
                using var s = new SqliteConnection($"Data Source={src};Pooling=False"); s.Open();
                using var d = new SqliteConnection($"Data Source={file};Pooling=False"); d.Open();
                s.BackupDatabase(d);
                Run(d, "PRAGMA journal_mode=DELETE"); // one self-contained file: a read-only restore then leaves no -wal/-shm beside it
            }
            else
            {
                if (!File.Exists(file)) throw new SqlError(3201, $"Cannot open backup device '{file}'. Operating system error 2(The system cannot find the file specified.).");
                // Only this session's current database counts as in use; SQL Server refuses the
                // restore while any connection uses the database.
                if (db.Equals(Db, StringComparison.OrdinalIgnoreCase)) throw new SqlError(3101, "Exclusive access could not be obtained because the database is in use.");
                string dst = Srv.Find(db) ?? Path.Combine(Srv.DataDir, db + ".db");
                using var s = new SqliteConnection($"Data Source={file};Mode=ReadOnly;Pooling=False"); s.Open();
                using var d = new SqliteConnection($"Data Source={dst};Pooling=False"); d.Open();
                s.BackupDatabase(d);
            }
        }
    }

    // ---- DDL ----
    void Create(List<Tok> t)
    {
        var tr = new Tr(this);
        int i = 1;
        if (t[i].Is("DATABASE")) { Srv.EnsureDb(t[i + 1].T, true); return; }
        if (t[i].Is("TABLE")) { CreateTable(t, i + 1); return; }
        if (t[i].Is("VIEW")) { CreateView(t, i + 1); return; }
        bool unique = false;
        for (; i < t.Count && !t[i].Is("INDEX"); i++) unique |= t[i].Is("UNIQUE");
        // CREATE PROCEDURE, FUNCTION, TRIGGER and any object other than a database, table, view or
        // index only get a line on standard error here; SQL Server would create them.
        if (i >= t.Count) { Console.Error.WriteLine($"ignored (not supported by the stand-in): CREATE {t[1].T} ..."); return; }
        string ix = t[++i].T; i += 2;
        var (full, table) = tr.ReadName(t, ref i);
        int e = Lexer.Close(t, i);
        // SQLite index names share one namespace per database, while SQL Server's need only be
        // unique per table, so the index is stored as table.name, the same name DROP INDEX
        // rebuilds; IF NOT EXISTS makes a repeated CREATE INDEX do nothing where SQL Server would
        // fail.
        NonQuery(tr, $"CREATE {(unique ? "UNIQUE " : "")}INDEX IF NOT EXISTS {Lexer.Q(table + "." + ix)} ON {full} ({tr.Seq(t, i + 1, e)})");
    }

    static bool IsText(string type) => type.Contains("char") || type.Contains("text") || type == "sysname" || type == "xml";

    // One column of CREATE TABLE / ALTER TABLE ADD, written for SQLite; the declared type is kept (in lower case) for result metadata.
    string ColDef(Tr tr, List<Tok> t, int s, int e, string identCol, out bool identity, out long seed, ICollection<string> pkCols = null)
    {
        identity = false; seed = 1;
        string name = Lexer.Q(t[s].T); int i = s + 1;
        if (i < e && t[i].Is("AS")) return name + " AS (" + tr.Seq(t, i + 1, e) + ")";
        int ts = i; i++;
        if (i < e && t[i].Op("(")) i = Lexer.Close(t, i) + 1;
        string type = Tr.TypeText(t, ts, i);
        string coll = null, dflt = "", extra = ""; bool notNull = false, pk = false;
        while (i < e)
        {
            var x = t[i];
            if (x.Is("IDENTITY"))
            {
                identity = true; i++;
                if (i < e && t[i].Op("(")) { int c = Lexer.Close(t, i); if (c > i + 1) seed = Convert.ToInt64(Fn.Conv("bigint", t[i + 1].T)); i = c + 1; }
            }
            else if (x.Is("NOT") && i + 1 < e && t[i + 1].Is("NULL")) { notNull = true; i += 2; }
            else if (x.Is("CONSTRAINT")) i += 2;
            else if (x.Is("DEFAULT"))
            {
                int a = ++i;
                if (t[i].Op("(")) i = Lexer.Close(t, i) + 1;
                else { if (t[i].Op("-") || t[i].Op("+")) i++; i++; if (i < e && t[i].Op("(")) i = Lexer.Close(t, i) + 1; }
                dflt = " DEFAULT (" + tr.Seq(t, a, i) + ")";
            }
            else if (x.Is("PRIMARY")) { pk = true; i += 2; }
            else if (x.Is("UNIQUE")) { extra += " UNIQUE"; i++; }
            else if (x.Is("COLLATE")) { coll = Tr.Coll(t[i + 1].T); i += 2; }
            else if (x.Is("REFERENCES"))
            {
                int a = i; i++; tr.ReadName(t, ref i);
                if (i < e && t[i].Op("(")) i = Lexer.Close(t, i) + 1;
                while (i + 2 < e && t[i].Is("ON") && t[i + 1].Is("DELETE", "UPDATE")) i += t[i + 2].Is("NO", "SET") ? 4 : 3;
                extra += " " + tr.Seq(t, a, i);
            }
            else if (x.Is("CHECK")) { int c = Lexer.Close(t, i + 1); extra += " CHECK " + "(" + tr.Seq(t, i + 2, c) + ")"; i = c + 1; }
            else i++;
        }
        // Any IDENTITY column becomes SQLite's integer rowid key whatever its declared type, and
        // only the seed is read: an increment other than 1 is ignored, and the column becomes the
        // primary key, which SQL Server does not imply.
        if (identity) return name + " integer PRIMARY KEY AUTOINCREMENT";
        if (pk) extra = (identCol != null ? " UNIQUE" : " PRIMARY KEY") + extra;
        notNull |= pk || pkCols?.Contains(t[s].T, StringComparer.OrdinalIgnoreCase) == true; // a key column is NOT NULL in SQL Server
        string cl = IsText(type) ? " COLLATE " + (coll ?? "CI") : type.Contains("date") ? " COLLATE DT" : "";
        return name + " " + type + cl + (notNull ? " NOT NULL" : "") + extra + dflt;
    }

    void CreateTable(List<Tok> t, int i)
    {
        var tr = new Tr(this);
        var (full, table) = tr.ReadName(t, ref i);
        int e = Lexer.Close(t, i);
        var els = Lexer.Split(t, i + 1, e);
        string ident = null;
        foreach (var (s, x) in els) if (Lexer.Find(t, s, x, "IDENTITY") > 0 && !t[s].Is("CONSTRAINT", "PRIMARY")) ident = t[s].T;
        var defs = new List<string>(); long seed = 1; var pkCols = new List<string>();
        foreach (var (s, x) in els)
        {
            int k = Lexer.Find(t, s, x, "PRIMARY");
            if ((t[s].Is("CONSTRAINT", "PRIMARY")) && k >= 0) { int p = k; while (!t[p].Op("(")) p++; pkCols.AddRange(Lexer.Split(t, p + 1, Lexer.Close(t, p)).Select(r => t[r.s].T)); }
        }
        foreach (var (s, x) in els)
        {
            int k = s; if (t[k].Is("CONSTRAINT")) k += 2;
            if (t[k].Is("PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX"))
            {
                if (t[k].Is("INDEX")) continue;
                int p = k; while (!t[p].Op("(")) p++;
                int c = Lexer.Close(t, p);
                var cols = Lexer.Split(t, p + 1, c).Select(r => Lexer.Q(t[r.s].T)).ToList();
                if (t[k].Is("PRIMARY")) { if (ident != null && cols.Count == 1 && cols[0] == Lexer.Q(ident)) continue; defs.Add((ident != null ? "UNIQUE (" : "PRIMARY KEY (") + string.Join(", ", cols) + ")"); }
                else if (t[k].Is("UNIQUE")) defs.Add("UNIQUE (" + string.Join(", ", cols) + ")");
                else if (t[k].Is("CHECK")) defs.Add("CHECK (" + tr.Seq(t, p + 1, c) + ")");
                else
                {
                    int r = Lexer.Find(t, c, x, "REFERENCES"), q = r + 1; tr.ReadName(t, ref q);
                    int rc = t[q].Op("(") ? Lexer.Close(t, q) : q - 1;
                    defs.Add("FOREIGN KEY (" + string.Join(", ", cols) + ") " + tr.Seq(t, r, rc + 1) + OnActions(t, rc + 1, x));
                }
                continue;
            }
            defs.Add(ColDef(tr, t, s, x, ident, out bool id, out long sd, pkCols));
            if (id) seed = sd;
        }
        bool temp = table.StartsWith('#');
        NonQuery(tr, $"CREATE {(temp ? "TEMP " : "")}TABLE {full} ({string.Join(", ", defs)})");
        if (ident != null && seed != 1) Run(C, "INSERT INTO sqlite_sequence (name, seq) VALUES (@n, @s)", ("@n", table), ("@s", seed - 1));
    }

    static string OnActions(List<Tok> t, int i, int e)
    {
        string r = "";
        while (i + 2 < e && t[i].Is("ON") && t[i + 1].Is("DELETE", "UPDATE"))
        {
            int n = t[i + 2].Is("NO", "SET") ? 4 : 3;
            r += " " + string.Join(" ", t.GetRange(i, n).Select(x => x.T.ToUpperInvariant())); i += n;
        }
        return r;
    }

    void CreateView(List<Tok> t, int i)
    {
        var tr = new Tr(this);
        var (full, view) = tr.ReadName(t, ref i);
        string cols = "";
        if (t[i].Op("(")) { int c = Lexer.Close(t, i); cols = " (" + tr.Seq(t, i + 1, c) + ")"; i = c + 1; }
        while (!t[i].Is("AS")) i++;
        int e = t.Count;
        if (e - i > 3 && t[e - 3].Is("WITH") && t[e - 2].Is("CHECK")) e -= 3;
        string body = tr.Seq(t, i + 1, e);
        if (tr.Attached.Count == 0) { NonQuery(tr, $"CREATE VIEW {full}{cols} AS {body}"); return; }
        // A view over another database (a linked server's or a three-part name) lives as a TEMP view remade on each connection.
        NonQuery(tr, $"CREATE TEMP VIEW {Lexer.Q(view)}{cols} AS {body}");
        Run(C, "CREATE TABLE IF NOT EXISTS __standin_linked (name TEXT PRIMARY KEY COLLATE NOCASE, dbs TEXT, sql TEXT)");
        Run(C, "INSERT OR REPLACE INTO __standin_linked VALUES (@n, @d, @s)", ("@n", view), ("@d", string.Join(",", tr.Attached)), ("@s", cols + " AS " + body));
        Run(C, "INSERT INTO tsql_linked VALUES (@n)", ("@n", view));
    }

    void Drop(List<Tok> t)
    {
        var tr = new Tr(this);
        string kind = t[1].U; int i = 2; bool ifx = false;
        if (t.Count > 3 && t[2].Is("IF") && t[3].Is("EXISTS")) { ifx = true; i = 4; }
        // DROP of any other kind, such as PROCEDURE, FUNCTION, DATABASE or SCHEMA, returns without
        // doing anything; SQL Server would drop the object or report that it does not exist.
        if (kind is not ("TABLE" or "VIEW" or "INDEX")) return;
        foreach (var (s, e) in Lexer.Split(t, i, t.Count))
        {
            int k = s; var (full, name) = tr.ReadName(t, ref k);
            if (kind == "INDEX")
            {
                string table = k < e && t[k].Is("ON") ? t[e - 1].T : t[s].T;
                Run(C, $"DROP INDEX IF EXISTS {Lexer.Q(table + "." + name)}");
            }
            else if (kind == "VIEW" && Convert.ToInt64(Scalar(tr, $"SELECT count(*) FROM tsql_linked WHERE name = {Lexer.Lit(name)}")) > 0)
            {
                Run(C, $"DROP VIEW temp.{Lexer.Q(name)}; DELETE FROM tsql_linked WHERE name = @n; DELETE FROM __standin_linked WHERE name = @n", ("@n", name));
            }
            else NonQuery(tr, $"DROP {kind} {(ifx ? "IF EXISTS " : "")}{full}");
        }
    }

    void Alter(List<Tok> t)
    {
        var tr = new Tr(this);
        if (t[1].Is("VIEW")) { int v = 2; var name = tr.ReadName(t, ref v).name; Drop(Lexer.Lex("DROP VIEW " + Lexer.Q(name))); CreateView(t, 2); return; }
        // ALTER of anything but a view or a table is ignored here.
        if (!t[1].Is("TABLE")) return;
        int i = 2; var (full, table) = tr.ReadName(t, ref i);
        if (t[i].Is("WITH")) i += 2;
        if (t[i].Is("ADD"))
        {
            foreach (var (s0, e) in Lexer.Split(t, i + 1, t.Count))
            {
                int s = s0; if (t[s].Is("CONSTRAINT")) s += 2;
                if (t[s].Is("DEFAULT"))
                {
                    int f = Lexer.Find(t, s, e, "FOR");
                    string dflt = " DEFAULT (" + tr.Seq(t, s + 1, f) + ")";
                    EditColumn(table, t[f + 1].T, el => Regex.Replace(el, @" DEFAULT \(.*$", "") + dflt);
                }
                else if (!t[s].Is("PRIMARY", "UNIQUE", "FOREIGN", "CHECK"))
                {
                    string cd = ColDef(tr, t, s, e, null, out _, out _);
                    // A NOT NULL column added without a default becomes nullable here; SQL Server
                    // adds it NOT NULL when the table is empty and refuses otherwise.
                    if (!cd.Contains(" DEFAULT ")) cd = cd.Replace(" NOT NULL", "");
                    NonQuery(tr, $"ALTER TABLE {full} ADD COLUMN {cd}");
                }
            }
        }
        else if (t[i].Is("DROP") && t[i + 1].Is("COLUMN"))
            foreach (var (s, _) in Lexer.Split(t, i + 2, t.Count)) NonQuery(tr, $"ALTER TABLE {full} DROP COLUMN {Lexer.Q(t[s].T)}");
        else if (t[i].Is("ALTER") && t[i + 1].Is("COLUMN"))
        {
            string cd = ColDef(tr, t, i + 2, t.Count, null, out _, out _);
            EditColumn(table, t[i + 2].T, el => cd + Regex.Match(el, @" DEFAULT \(.*$").Value);
        }
    }

    // Changes one column's definition in the stored CREATE TABLE text (a column's type or default; the rows stay as they are).
    void EditColumn(string table, string col, Func<string, string> edit)
    {
        var tr = new Tr(this);
        string sql = Fn.Str(Scalar(tr, $"SELECT sql FROM sqlite_master WHERE type = 'table' AND name = {Lexer.Lit(table)} COLLATE NOCASE"))
            ?? throw new SqlError(4902, $"Cannot find the object \"{table}\".");
        var t = Lexer.Lex(sql); int p = t.FindIndex(x => x.Op("(")), e = Lexer.Close(t, p);
        var els = Lexer.Split(t, p + 1, e).Select(r => Join(t, r.s, r.e)).ToList();
        int k = els.FindIndex(x => Lexer.Lex(x)[0].T.Equals(col, StringComparison.OrdinalIgnoreCase));
        if (k < 0) throw new SqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{col}' does not exist in table '{table}'.");
        els[k] = edit(els[k]);
        string nsql = Join(t, 0, p) + " (" + string.Join(", ", els) + ")";
        long ver = Convert.ToInt64(Scalar(tr, "PRAGMA schema_version"));
        Run(C, "PRAGMA writable_schema = ON; UPDATE sqlite_master SET sql = @s WHERE type = 'table' AND name = @n COLLATE NOCASE; PRAGMA writable_schema = OFF; PRAGMA schema_version = " + (ver + 1),
            ("@s", nsql), ("@n", table));
    }

    static string Join(List<Tok> t, int a, int e)
    {
        var sb = new System.Text.StringBuilder();
        for (int k = a; k < e; k++)
        {
            if (sb.Length > 0 && !t[k].Op("(") && !t[k].Op(")") && !t[k].Op(",") && !t[k - 1].Op("(")) sb.Append(' ');
            sb.Append(Tr.Render(t[k]));
        }
        return sb.ToString();
    }
}
