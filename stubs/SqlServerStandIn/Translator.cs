// Stand-in for Microsoft SQL Server (TDS server over SQLite) for this project's tests and runs:
// the T-SQL lexer and the translation of T-SQL text into SQLite text.
using System.Text;

/// <summary>
/// Turns T-SQL text into tokens and rewrites a token range into SQLite text. Lexer.Lex produces Tok
/// values, and Tr.Seq walks them, sending names through Name and function calls through Func and
/// turning TOP into a trailing LIMIT. It then rewrites LIKE under an accent-insensitive collation,
/// and '+' between operands into tplus calls. Tr records the variables, the other databases it
/// attaches through the session and any use of sysdatabases in its public fields.
/// </summary>
enum K { Word, QId, Str, Num, Var, Op, Blob }

sealed class Tok
{
    public readonly K K; public readonly string T;
    public Tok(K k, string t) { K = k; T = t; }
    public bool Is(params string[] w) => K == K.Word && w.Any(x => string.Equals(T, x, StringComparison.OrdinalIgnoreCase));
    public bool Op(string o) => K == K.Op && T == o;
    public bool Name => K == K.Word || K == K.QId;
    public string U => T.ToUpperInvariant();
}

static class Lexer
{
    public static List<Tok> Lex(string s)
    {
        var r = new List<Tok>(); int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; continue; }
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'' || c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : c; var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                r.Add(new Tok(c == '\'' ? K.Str : K.QId, sb.ToString())); continue;
            }
            int st = i;
            if (c == '@') { i++; while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++; r.Add(new Tok(K.Var, s[st..i])); continue; }
            if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X')) { i += 2; while (i < n && Uri.IsHexDigit(s[i])) i++; r.Add(new Tok(K.Blob, s[(st + 2)..i])); continue; }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || s[i + 1] == '-' || s[i + 1] == '+')) { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                r.Add(new Tok(K.Num, s[st..i])); continue;
            }
            if (char.IsLetter(c) || c == '_' || c == '#')
            {
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
                r.Add(new Tok(K.Word, s[st..i])); continue;
            }
            string two = i + 1 < n ? s.Substring(i, 2) : "";
            if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||" or "+=" or "-=") { r.Add(new Tok(K.Op, two == "!<" ? ">=" : two == "!>" ? "<=" : two)); i += 2; continue; }
            r.Add(new Tok(K.Op, c.ToString())); i++;
        }
        return r;
    }

    public static int Close(List<Tok> t, int i)
    {
        int d = 0;
        for (int k = i; k < t.Count; k++) { if (t[k].Op("(")) d++; else if (t[k].Op(")") && --d == 0) return k; }
        throw new SqlError(102, "Incorrect syntax: missing ')'.");
    }

    // Ranges of the comma-separated parts of t[a..e) at paren depth 0.
    public static List<(int s, int e)> Split(List<Tok> t, int a, int e, string sep = ",")
    {
        var r = new List<(int, int)>(); int d = 0, st = a;
        for (int k = a; k < e; k++)
        {
            if (t[k].Op("(")) d++; else if (t[k].Op(")")) d--;
            else if (d == 0 && t[k].Op(sep)) { r.Add((st, k)); st = k + 1; }
        }
        if (e > st || r.Count > 0) r.Add((st, e));
        return r;
    }

    public static int Find(List<Tok> t, int a, int e, params string[] words)
    {
        int d = 0;
        for (int k = a; k < e; k++)
        {
            if (t[k].Op("(")) d++; else if (t[k].Op(")")) d--;
            else if (d == 0 && t[k].Is(words)) return k;
        }
        return -1;
    }

    public static string Q(string n) => "\"" + n.Replace("\"", "\"\"") + "\"";
    public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";
}

sealed class Tr
{
    readonly Session S;
    public readonly HashSet<string> Vars = new();
    public readonly HashSet<string> Attached = new(StringComparer.OrdinalIgnoreCase);
    public bool Databases;
    public Tr(Session s) { S = s; }

    public const string Now = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')";
    static readonly HashSet<string> Kw = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT","FROM","WHERE","AND","OR","NOT","AS","ON","JOIN","INNER","LEFT","RIGHT","OUTER","FULL","CROSS","ORDER","GROUP","BY",
        "HAVING","ASC","DESC","UNION","ALL","DISTINCT","INTO","VALUES","SET","IS","NULL","LIKE","IN","BETWEEN","EXISTS","WHEN","THEN",
        "ELSE","END","INSERT","UPDATE","DELETE","ESCAPE","WITH","OVER","PARTITION","EXCEPT","INTERSECT","KEY","REFERENCES","TABLE",
        "VIEW","UNIQUE","CHECK","PRIMARY","FOREIGN","DEFAULT","CONSTRAINT","CREATE","DROP","ALTER","INDEX","IF","OUTPUT" };
    static readonly HashSet<string> Hints = new(StringComparer.OrdinalIgnoreCase) {
        "NOLOCK","ROWLOCK","UPDLOCK","HOLDLOCK","READPAST","TABLOCK","TABLOCKX","PAGLOCK","XLOCK","READUNCOMMITTED","READCOMMITTED","NOWAIT","SERIALIZABLE","REPEATABLEREAD" };
    /// <summary>
    /// DATALENGTH maps to SQLite length, which counts characters for text rather than the bytes SQL
    /// Server counts.
    /// </summary>
    static readonly Dictionary<string, string> Map = new(StringComparer.OrdinalIgnoreCase) {
        ["ISNULL"] = "ifnull", ["SUBSTRING"] = "substr", ["LEN"] = "tsql_len", ["LEFT"] = "tsql_left", ["RIGHT"] = "tsql_right",
        ["CHARINDEX"] = "tsql_charindex", ["YEAR"] = "tsql_year", ["MONTH"] = "tsql_month", ["DAY"] = "tsql_day", ["NEWID"] = "tsql_newid",
        ["UPPER"] = "tsql_upper", ["LOWER"] = "tsql_lower", ["CEILING"] = "tsql_ceiling", ["FLOOR"] = "tsql_floor", ["POWER"] = "tsql_power",
        ["SPACE"] = "tsql_space", ["REPLICATE"] = "tsql_replicate", ["STR"] = "tsql_str", ["ISNUMERIC"] = "tsql_isnumeric", ["ISDATE"] = "tsql_isdate",
        ["DB_NAME"] = "tsql_dbname", ["DB_ID"] = "tsql_dbid", ["SERVERPROPERTY"] = "tsql_serverproperty", ["ASCII"] = "unicode",
        ["DATALENGTH"] = "length", ["COUNT_BIG"] = "count", ["USER_NAME"] = "tsql_user", ["SUSER_SNAME"] = "tsql_user", ["SUSER_NAME"] = "tsql_user",
        ["HOST_NAME"] = "tsql_host" };

    public string Var(string v)
    {
        string n = v.StartsWith("@@") ? "@__" + v[2..].ToLowerInvariant() : v.ToLowerInvariant();
        Vars.Add(n); return n;
    }

    public string Seq(List<Tok> t) => Seq(t, 0, t.Count);

    public string Seq(List<Tok> t, int a, int b)
    {
        var it = new List<(string s, int k)>(); // k: 0 operand, 1 arithmetic operator, 2 other
        string limit = null; int i = a;
        while (i < b)
        {
            var x = t[i];
            if (x.Is("SELECT"))
            {
                it.Add(("SELECT", 2)); i++;
                if (i < b && t[i].Is("DISTINCT", "ALL")) it.Add((t[i++].T, 2));
                if (i < b && t[i].Is("TOP"))
                {
                    i++; string n;
                    if (t[i].Op("(")) { int e = Lexer.Close(t, i); n = Seq(t, i + 1, e); i = e + 1; } else n = Seq(t, i, ++i);
                    // TOP n PERCENT sets no limit, so all rows come back, and WITH TIES is
                    // skipped; SQL Server returns that share of the rows and adds the tied rows.
                    bool pct = i < b && t[i].Is("PERCENT"); if (pct) i++;
                    if (i + 1 < b && t[i].Is("WITH") && t[i + 1].Is("TIES")) i += 2;
                    if (!pct) limit = n;
                }
                continue;
            }
            if (x.Op("("))
            {
                int e = Lexer.Close(t, i);
                if (!IsHint(t, i + 1, e)) it.Add(("(" + Seq(t, i + 1, e) + ")", 0));
                i = e + 1; continue;
            }
            if (x.Is("WITH") && i + 1 < b && t[i + 1].Op("(") && IsHint(t, i + 2, Lexer.Close(t, i + 1))) { i = Lexer.Close(t, i + 1) + 1; continue; }
            if (x.Is("CASE"))
            {
                int d = 0, e = i;
                for (; e < b; e++) { if (t[e].Is("CASE")) d++; else if (t[e].Is("END") && --d == 0) break; }
                it.Add(("CASE " + Seq(t, i + 1, e) + " END", 0)); i = e + 1; continue;
            }
            if (x.Is("COLLATE") && i + 1 < b) { it.Add(("COLLATE " + Coll(t[i + 1].T), 2)); i += 2; continue; }
            if (x.Is("CURRENT_TIMESTAMP")) { it.Add((Now, 0)); i++; continue; }
            if (x.K == K.Var) { it.Add((Var(x.T), 0)); i++; continue; }
            if (x.Name)
            {
                var parts = new List<Tok> { x }; int j = i + 1;
                while (j < b && t[j].Op("."))
                {
                    j++;
                    if (j < b && t[j].Op(".")) { parts.Add(new Tok(K.Word, "")); continue; }
                    if (j < b && (t[j].Name || t[j].Op("*"))) parts.Add(t[j++]); else break;
                }
                if (j < b && t[j].Op("(") && IsHint(t, j + 1, Lexer.Close(t, j))) { it.Add((Name(parts), 0)); i = Lexer.Close(t, j) + 1; continue; }
                if (parts.Count == 1 && x.K == K.Word && j < b && t[j].Op("(") && (!Kw.Contains(x.T) || x.Is("LEFT", "RIGHT")))
                {
                    int e = Lexer.Close(t, j); it.Add((Func(x, t, j + 1, e), 0)); i = e + 1; continue;
                }
                if (parts.Count == 1 && x.K == K.Word && Kw.Contains(x.T)) { it.Add((x.T, x.Is("NULL") ? 0 : 2)); i = j; continue; }
                it.Add((Name(parts), 0)); i = j; continue;
            }
            if (x.K == K.Op && x.T is "+" or "-" or "*" or "/" or "%") { it.Add((x.T, 1)); i++; continue; }
            it.Add((Render(x), x.K == K.Op ? 2 : 0)); i++;
        }
        // x LIKE y COLLATE ..._AI: LIKE ignores collations in SQLite, so both sides lose their accents.
        for (int k = 1; k + 2 < it.Count; k++)
        {
            int l = it[k - 1].s.Equals("NOT", StringComparison.OrdinalIgnoreCase) ? k - 2 : k - 1;
            if (l >= 0 && it[k].s.Equals("LIKE", StringComparison.OrdinalIgnoreCase) && it[k + 2].s == "COLLATE CIAI" && it[l].k == 0 && it[k + 1].k == 0)
            {
                it[l] = ("tsql_ai(" + it[l].s + ")", 0); it[k + 1] = ("tsql_ai(" + it[k + 1].s + ")", 0); it.RemoveAt(k + 2);
            }
        }
        // '+' is addition or concatenation by the operands' run-time types: tplus() decides.
        for (int k = 1; k + 1 < it.Count; k++)
        {
            if (it[k].s != "+" || it[k].k != 1 || it[k - 1].k != 0 || it[k + 1].k != 0) continue;
            int l = k - 1; while (l >= 2 && it[l - 1].k == 1 && it[l - 2].k == 0) l -= 2;
            if (l >= 1 && it[l - 1].k == 1 && (l == 1 || it[l - 2].k != 0)) l--;
            int r = k + 1; while (r + 2 < it.Count && it[r + 1].k == 1 && it[r + 1].s is "*" or "/" or "%" && it[r + 2].k == 0) r += 2;
            string L = string.Join(" ", it.GetRange(l, k - l).Select(p => p.s)), R = string.Join(" ", it.GetRange(k + 1, r - k).Select(p => p.s));
            it.RemoveRange(l, r - l + 1); it.Insert(l, ("tplus(" + L + ", " + R + ")", 0)); k = l;
        }
        var sb = new StringBuilder();
        foreach (var p in it) { if (sb.Length > 0) sb.Append(' '); sb.Append(p.s); }
        if (limit != null) sb.Append(" LIMIT ").Append(limit);
        return sb.ToString();
    }

    /// <summary>
    /// Table hints such as NOLOCK are dropped and have no effect here, whereas SQL Server applies
    /// their locking behaviour.
    /// </summary>
    static bool IsHint(List<Tok> t, int a, int e) => e > a && Enumerable.Range(a, e - a).All(k => t[k].Op(",") || (t[k].K == K.Word && Hints.Contains(t[k].T)));

    public static string Coll(string c) => c.Contains("_BIN", StringComparison.OrdinalIgnoreCase) || c.Contains("_CS", StringComparison.OrdinalIgnoreCase) ? "BINARY"
        : c.Contains("_AI", StringComparison.OrdinalIgnoreCase) ? "CIAI" : "CI";

    public static string Render(Tok x) => x.K switch
    {
        K.QId => Lexer.Q(x.T),
        K.Str => Lexer.Lit(x.T),
        K.Blob => "X'" + (x.T.Length % 2 == 1 ? "0" : "") + x.T + "'",
        K.Word when x.T.StartsWith('#') => Lexer.Q(x.T),
        _ => x.T
    };

    // Words SQLite reserves that T-SQL lets a name be without brackets.
    static readonly HashSet<string> SqliteOnly = new(StringComparer.OrdinalIgnoreCase) { "LIMIT", "RETURNING", "NOTHING", "RAISE", "NOTNULL", "DEFERRABLE", "AUTOINCREMENT", "USING", "ISNULL", "CAST" };
    static readonly string[] SysNames = { "SYSOBJECTS", "SYSDATABASES", "SYSPROCESSES" };

    // A multi-part name: [server.][db.][dbo.]object[.column]; another database of this stand-in is attached.
    public string Name(List<Tok> p)
    {
        p = new List<Tok>(p);
        string db = null;
        if (p.Count >= 4 && (p[2].T == "" || p[2].T.Equals("dbo", StringComparison.OrdinalIgnoreCase))) { db = p[1].T; p.RemoveRange(0, 3); }
        else if (p.Count >= 3 && (p[1].T == "" || p[1].T.Equals("dbo", StringComparison.OrdinalIgnoreCase))) { db = p[0].T; p.RemoveRange(0, 2); }
        else if (p.Count >= 2 && p[0].T.Equals("dbo", StringComparison.OrdinalIgnoreCase)) p.RemoveAt(0);
        if (p.Count >= 2 && (p[0].T.Equals("sys", StringComparison.OrdinalIgnoreCase) || p[0].T.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)))
        {
            string n = p[0].T.ToLowerInvariant() + "_" + p[1].T.ToLowerInvariant();
            if (n == "sys_databases") { n = "sysdatabases"; Databases = true; }
            if (n == "sys_sysprocesses") n = "sysprocesses";
            p.RemoveAt(0); p[0] = new Tok(K.Word, n); db = null;
        }
        if (SysNames.Contains(p[0].U)) { db = null; if (p[0].U == "SYSDATABASES") Databases = true; }
        string pre = "";
        if (db != null && db != "" && !db.Equals(S.Db, StringComparison.OrdinalIgnoreCase)) { pre = Lexer.Q(S.Attach(db)) + "."; Attached.Add(db); }
        return pre + string.Join(".", p.Select(x => x.K == K.Word && SqliteOnly.Contains(x.T) ? Lexer.Q(x.T) : Render(x)));
    }

    public (string full, string name) ReadName(List<Tok> t, ref int i)
    {
        var parts = new List<Tok> { t[i++] };
        while (i < t.Count && t[i].Op("."))
        {
            i++;
            if (i < t.Count && t[i].Op(".")) { parts.Add(new Tok(K.Word, "")); continue; }
            parts.Add(t[i++]);
        }
        return (Name(parts), parts[^1].T);
    }

    public static string TypeText(List<Tok> t, int a, int e)
    {
        var sb = new StringBuilder();
        for (int k = a; k < e; k++) sb.Append(t[k].Is("max") ? "2147483647" : t[k].T.ToLowerInvariant());
        return sb.ToString();
    }

    string Func(Tok f, List<Tok> t, int a, int e)
    {
        var args = Lexer.Split(t, a, e);
        string A(int k) => Seq(t, args[k].s, args[k].e);
        string Rest(int from) => string.Concat(Enumerable.Range(from, args.Count - from).Select(k => ", " + A(k)));
        switch (f.U)
        {
            case "GETDATE": case "SYSDATETIME": return Now;
            case "GETUTCDATE": return "strftime('%Y-%m-%d %H:%M:%f','now')";
            case "CAST":
                int asI = Lexer.Find(t, a, e, "AS");
                return "tsql_convert(" + Lexer.Lit(TypeText(t, asI + 1, e)) + ", " + Seq(t, a, asI) + ")";
            case "CONVERT": return "tsql_convert(" + Lexer.Lit(TypeText(t, args[0].s, args[0].e)) + Rest(1) + ")";
            case "DATEPART": case "DATEADD": case "DATEDIFF": case "DATENAME":
                return "tsql_" + f.T.ToLowerInvariant() + "(" + Lexer.Lit(t[args[0].s].T.ToLowerInvariant()) + Rest(1) + ")";
            case "OBJECT_ID": return "(SELECT o.oname FROM tsql_objs o WHERE o.oname = tsql_objname(" + A(0) + ") COLLATE NOCASE)";
            case "OBJECTPROPERTY":
                string prop = t[args[1].s].T.ToUpperInvariant();
                string code = prop == "ISVIEW" ? "V" : prop is "ISUSERTABLE" or "ISTABLE" ? "U" : prop == "ISPROCEDURE" ? "P" : "?";
                return "(SELECT CASE o.otype WHEN '" + code + "' THEN 1 ELSE 0 END FROM tsql_objs o WHERE o.oname = (" + A(0) + ") COLLATE NOCASE)";
            // Gives 1 for an existing column instead of its defined length in bytes, as SQL Server
            // returns; a missing column still gives NULL because the subquery yields no row.
            case "COL_LENGTH": return "(SELECT 1 FROM pragma_table_info(tsql_objname(" + A(0) + ")) WHERE name = " + A(1) + " COLLATE NOCASE)";
            // Both return the session's last identity value, and IDENT_CURRENT ignores its table
            // argument. In SQL Server, SCOPE_IDENTITY keeps to the current scope, and
            // IDENT_CURRENT reports the named table's last value from any session.
            case "SCOPE_IDENTITY": case "IDENT_CURRENT": return Var("@@IDENTITY");
        }
        string name = Map.TryGetValue(f.T, out var m) ? m : f.T;
        return name + "(" + (args.Count == 0 ? "" : A(0) + Rest(1)) + ")";
    }
}
