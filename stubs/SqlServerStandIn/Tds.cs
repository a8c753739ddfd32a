// Stand-in for Microsoft SQL Server (TDS server over SQLite) for this project's tests and runs:
// the TDS 7.4 protocol (no encryption) on 127.0.0.1 - packets, login, SQL batches, RPC, transactions, result tokens.
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Numerics;
using System.Text;
using Microsoft.Data.Sqlite;

static class Program
{
    static void Main(string[] a)
    {
        if (a.Length < 2) { Console.Error.WriteLine("usage: SqlServerStandIn <port> <dataDir> [<schemaDir>]"); Environment.Exit(2); }
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        var srv = new Server(Path.GetFullPath(a[1]), Path.GetFullPath(a.Length > 2 ? a[2] : a[1]));
        var l = new TcpListener(IPAddress.Loopback, int.Parse(a[0]));
        l.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{a[0]} (data {srv.DataDir}, schema scripts {srv.SchemaDir})");
        int spid = 50;
        while (true)
        {
            var c = l.AcceptTcpClient(); int id = Interlocked.Increment(ref spid);
            new Thread(() => new Tds(c, srv, id).Run()) { IsBackground = true }.Start();
        }
    }
}

sealed class Tds : Output
{
    enum CT { I1, I2, I4, I8, Bit, Dec, Money, F4, F8, DT, Guid, Str, Bin }
    static readonly byte[] Coll = { 0x08, 0x04, 0xD0, 0x00, 0x00 }; // Greek_CI_AS
    readonly TcpClient client; readonly NetworkStream net; readonly Session ses; readonly int spid;
    readonly MemoryStream o = new(); readonly BinaryWriter w;
    int pkt = 4096; byte pid;
    (byte tok, ushort status, ushort cmd, long count)? pending;

    public Tds(TcpClient c, Server srv, int id)
    {
        client = c; c.NoDelay = true; net = c.GetStream(); spid = id; w = new BinaryWriter(o);
        ses = new Session(srv) { Out = this };
    }

    public void Run()
    {
        try
        {
            while (Read(out byte type, out byte status, out byte[] d))
            {
                try
                {
                    if ((status & 0x18) != 0 && ses.C != null) ses.Reset();
                    switch (type)
                    {
                        case 0x12: PreLogin(); break;
                        case 0x10: if (!Login(d)) { Send(); return; } break;
                        case 0x01: ses.Batch(Encoding.Unicode.GetString(d, Headers(d), d.Length - Headers(d)), null, false); Finish(0xFD, 0); break;
                        case 0x03: Rpc(d); break;
                        case 0x0E: Tm(d); Finish(0xFD, 0); break;
                        case 0x06: pending = null; Finish(0xFD, 0x20); break;
                        default: throw new SqlError(50000, $"TDS message type {type} is not supported by the stand-in.");
                    }
                }
                catch (Exception e) when (e is not SocketException)
                {
                    Error(e);
                    Finish(type == 0x03 ? (byte)0xFE : (byte)0xFD, 0x02);
                }
                Send();
            }
        }
        catch (Exception e) when (e is IOException or SocketException or ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine($"session {spid}: {e}"); }
        finally { ses.Close(); client.Close(); }
    }

    // ---- packets ----
    byte[] ReadExact(int n)
    {
        var b = new byte[n]; int got = 0;
        while (got < n) { int r = net.Read(b, got, n - got); if (r <= 0) return null; got += r; }
        return b;
    }

    bool Read(out byte type, out byte status, out byte[] data)
    {
        var ms = new MemoryStream(); type = 0; status = 0; data = null; bool first = true;
        while (true)
        {
            var h = ReadExact(8); if (h == null) return false;
            var body = ReadExact(((h[2] << 8) | h[3]) - 8); if (body == null) return false;
            ms.Write(body);
            if (first) { type = h[0]; status = h[1]; first = false; }
            if ((h[1] & 1) != 0) break;
        }
        data = ms.ToArray(); return true;
    }

    void Send(byte type = 4)
    {
        w.Flush(); var all = o.ToArray(); o.SetLength(0);
        if (all.Length == 0) return;
        int max = pkt - 8, p = 0;
        do
        {
            int n = Math.Min(max, all.Length - p); bool last = p + n >= all.Length;
            var pk = new byte[n + 8];
            new byte[] { type, (byte)(last ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), (byte)(spid >> 8), (byte)spid, pid++, 0 }.CopyTo(pk, 0);
            Array.Copy(all, p, pk, 8, n); net.Write(pk); p += n;
        } while (p < all.Length);
        net.Flush();
    }

    static int Headers(byte[] d) => d.Length >= 4 ? BitConverter.ToInt32(d, 0) : 0;

    // ---- tokens ----
    static void BV(BinaryWriter b, string s) { b.Write((byte)s.Length); b.Write(Encoding.Unicode.GetBytes(s)); }
    static void UsV(BinaryWriter b, string s) { b.Write((ushort)s.Length); b.Write(Encoding.Unicode.GetBytes(s)); }

    void Token(byte t, Action<BinaryWriter> body)
    {
        var ms = new MemoryStream(); var b = new BinaryWriter(ms); body(b); b.Flush();
        w.Write(t); w.Write((ushort)ms.Length); w.Write(ms.ToArray());
    }

    void Flush(bool more)
    {
        if (pending is not { } p) return;
        w.Write(p.tok); w.Write((ushort)(p.status | (more ? 1 : 0))); w.Write(p.cmd); w.Write(p.count);
        pending = null;
    }

    void Finish(byte tok, ushort status)
    {
        if (tok == 0xFD && status == 0 && pending != null) { Flush(false); return; }
        Flush(true);
        w.Write(tok); w.Write(status); w.Write((ushort)0); w.Write(0L);
    }

    public override void Done(byte tok, ushort status, ushort cmd, long count) { Flush(true); pending = (tok, status, cmd, count); }
    public override void Env(byte type, string nv, string ov) { Flush(true); Token(0xE3, b => { b.Write(type); BV(b, nv); BV(b, ov); }); }
    public override void TranEnv(byte type, long id)
    {
        Flush(true);
        var bytes = BitConverter.GetBytes(id);
        Token(0xE3, b => { b.Write(type); if (type == 8) { b.Write((byte)8); b.Write(bytes); b.Write((byte)0); } else { b.Write((byte)0); b.Write((byte)8); b.Write(bytes); } });
    }

    void Error(Exception e)
    {
        int num = 50000; byte cls = 16; string msg = e.Message;
        if (e is SqlError se) { num = se.Number; cls = se.Class; }
        else if (e is SqliteException q)
        {
            string m = q.Message; int qa = m.IndexOf('\''); string inner = qa >= 0 ? m[(qa + 1)..].TrimEnd('.', '\'') : m;
            string detail = inner.Contains(": ") ? inner[(inner.LastIndexOf(": ", StringComparison.Ordinal) + 2)..] : inner.Contains(" named ") ? inner[(inner.LastIndexOf(" named ", StringComparison.Ordinal) + 7)..] : inner;
            (num, msg) = m switch
            {
                _ when m.Contains("no such table") => (208, $"Invalid object name '{detail}'."),
                _ when m.Contains("no such column") || m.Contains("has no column named") => (207, $"Invalid column name '{detail}'."),
                _ when m.Contains("UNIQUE constraint failed") => (2627, $"Violation of UNIQUE KEY constraint. Cannot insert duplicate key ({detail})."),
                _ when m.Contains("NOT NULL constraint failed") => (515, $"Cannot insert the value NULL into column '{detail}'; column does not allow nulls. INSERT fails."),
                _ when m.Contains("FOREIGN KEY constraint failed") => (547, "The statement conflicted with a FOREIGN KEY constraint."),
                _ when m.Contains("already exists") => (2714, $"There is already an object named '{detail}' in the database."),
                _ when m.Contains("syntax error") || m.Contains("incomplete input") => (102, $"Incorrect syntax near '{System.Text.RegularExpressions.Regex.Match(inner, "near \"(.*?)\"").Groups[1].Value}'."),
                _ when m.Contains("ambiguous column name") => (209, $"Ambiguous column name '{detail}'."),
                _ => (50000, inner)
            };
        }
        if (Server.Log || e is not (SqlError or SqliteException)) Console.Error.WriteLine($"session {spid} [{ses.Db}]: error {num}: {(e is SqlError or SqliteException ? msg : e.ToString())}");
        Flush(true);
        // Error state and line number are always 1, where SQL Server reports the real state and
        // the line within the batch.
        Token(0xAA, b => { b.Write(num); b.Write((byte)1); b.Write(cls); UsV(b, msg); BV(b, Environment.MachineName); BV(b, ""); b.Write(1); });
    }

    // ---- login ----
    void PreLogin()
    {
        // Encryption is answered as not supported, so a client that requires encryption can't
        // connect; SQL Server can negotiate TLS here.
        var opts = new (byte id, byte[] data)[] { (0, new byte[] { 16, 0, 0x03, 0xE8, 0, 0 }), (1, new byte[] { 2 /* ENCRYPT_NOT_SUP */ }), (4, new byte[] { 0 }) };
        int off = opts.Length * 5 + 1;
        foreach (var (id, data) in opts) { w.Write(id); w.Write((byte)(off >> 8)); w.Write((byte)off); w.Write((byte)0); w.Write((byte)data.Length); off += data.Length; }
        w.Write((byte)0xFF);
        foreach (var (_, data) in opts) w.Write(data);
    }

    bool Login(byte[] d)
    {
        string S(int pos) => Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, pos), BitConverter.ToUInt16(d, pos + 2) * 2);
        int size = BitConverter.ToInt32(d, 8);
        // Only the user name and database are read. The password is never checked, unlike SQL
        // Server, which fails a login with a wrong password with error 18456.
        string user = S(40), db = S(68);
        if (db == "") db = "master";
        try { ses.Use(db); ses.LoginDb = ses.Db; }
        catch (SqlError e)
        {
            Error(e); Error(new SqlError(18456, $"Login failed for user '{user}'.") { Class = 14 });
            w.Write((byte)0xFD); w.Write((ushort)2); w.Write((ushort)0); w.Write(0L);
            return false;
        }
        Env(1, ses.Db, "master");
        // The collation sent is always Greek_CI_AS and the language always us_english. SQL Server
        // reports the database's collation and the login's language.
        Token(0xE3, b => { b.Write((byte)7); b.Write((byte)5); b.Write(Coll); b.Write((byte)0); });
        Env(2, "us_english", "");
        Env(4, (size is >= 512 and <= 32767 ? size : 4096).ToString(), "4096");
        Token(0xAD, b => { b.Write((byte)1); b.Write(new byte[] { 0x74, 0, 0, 4 }); BV(b, "Microsoft SQL Server"); b.Write(new byte[] { 16, 0, 0x03, 0xE8 }); });
        w.Write((byte)0xFD); w.Write((ushort)0); w.Write((ushort)0); w.Write(0L);
        Send();
        if (size is >= 512 and <= 32767) pkt = size;
        return true;
    }

    // ---- transaction manager requests ----
    void Tm(byte[] d)
    {
        int p = Headers(d); int req = BitConverter.ToUInt16(d, p);
        switch (req)
        {
            case 5: ses.Begin(); break;
            case 7: case 8:
                if (req == 7) ses.Commit(); else ses.Rollback();
                // The transaction name is skipped, so a rollback naming a save point still rolls
                // back the whole transaction, unlike SQL Server.
                p += 2; p += 1 + d[p] * 2;
                if (p < d.Length && (d[p] & 1) != 0) ses.Begin();
                break;
            // Save requests are acknowledged without setting a save point, whereas SQL Server
            // records one.
            case 9: break;
            default: throw new SqlError(50000, $"Transaction manager request {req} is not supported by the stand-in.");
        }
    }

    // ---- RPC ----
    void Rpc(byte[] d)
    {
        int p = Headers(d);
        while (p < d.Length)
        {
            int nl = BitConverter.ToUInt16(d, p); p += 2;
            string proc; int procId = 0;
            // Of procedures given by id, only sp_executesql (id 10) runs. SQL Server also accepts
            // other ids such as sp_prepare and sp_execute, which fail here.
            if (nl == 0xFFFF) { procId = BitConverter.ToUInt16(d, p); p += 2; proc = procId == 10 ? "sp_executesql" : "#" + procId; }
            else { proc = Encoding.Unicode.GetString(d, p, nl * 2); p += nl * 2; }
            p += 2;
            var prms = new List<(string name, object val)>();
            while (p < d.Length && d[p] != 0xFF && d[p] != 0xFE)
            {
                string name = Encoding.Unicode.GetString(d, p + 1, d[p] * 2); p += 1 + d[p] * 2 + 1;
                prms.Add((name.ToLowerInvariant(), Val(d, ref p)));
            }
            if (p < d.Length) p++;
            if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                var vars = new Dictionary<string, object>();
                foreach (var x in prms.Skip(2)) vars[x.name] = x.val;
                ses.Batch(Fn.Str(prms[0].val), vars, true);
            }
            else if (proc.StartsWith('#')) throw new SqlError(50000, $"RPC procedure id {procId} is not supported by the stand-in.");
            else ses.Batch("EXEC " + proc + " " + string.Join(", ", prms.Select(x => x.name + " = " + x.name)), prms.ToDictionary(x => x.name, x => x.val), true);
            Flush(true);
            // The return status is always 0 and no values come back for output parameters. SQL
            // Server returns the procedure's status and its output values.
            w.Write((byte)0x79); w.Write(0);
            Finish(0xFE, 0);
        }
    }

    static string Unicode(byte[] b) => Encoding.Unicode.GetString(b);

    static Encoding CodePage(byte[] d, int p)
    {
        int lcid = d[p] | d[p + 1] << 8 | (d[p + 2] & 0x0F) << 16;
        try { return Encoding.GetEncoding(CultureInfo.GetCultureInfo(lcid).TextInfo.ANSICodePage); } catch { return Encoding.GetEncoding(1252); }
    }

    static byte[] Plp(byte[] d, ref int p)
    {
        ulong total = BitConverter.ToUInt64(d, p); p += 8;
        if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true) { int n = BitConverter.ToInt32(d, p); p += 4; if (n == 0) break; ms.Write(d, p, n); p += n; }
        return ms.ToArray();
    }

    static object Num(decimal m) => m == decimal.Truncate(m) && Math.Abs(m) < 9e18m ? (long)m : (double)m;
    static string DateTimeOf(int days, long ticks300) => Fn.DtStr(new DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks300 * 10 / 3.0)));

    static object Fixed(byte t, int len, byte[] d, int p) => t switch
    {
        0x26 or 0x30 or 0x34 or 0x38 or 0x7F => len switch { 1 => (long)d[p], 2 => (long)BitConverter.ToInt16(d, p), 4 => (long)BitConverter.ToInt32(d, p), _ => BitConverter.ToInt64(d, p) },
        0x68 or 0x32 => d[p] != 0 ? 1L : 0L,
        0x6D or 0x3B or 0x3E => len == 4 ? (double)BitConverter.ToSingle(d, p) : BitConverter.ToDouble(d, p),
        0x6E or 0x3C or 0x7A => Num(len == 4 ? BitConverter.ToInt32(d, p) / 10000m : ((long)BitConverter.ToInt32(d, p) << 32 | BitConverter.ToUInt32(d, p + 4)) / 10000m),
        0x6F or 0x3D or 0x3A => len == 4 ? Fn.DtStr(new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, p)).AddMinutes(BitConverter.ToUInt16(d, p + 2)))
                                         : DateTimeOf(BitConverter.ToInt32(d, p), BitConverter.ToUInt32(d, p + 4)),
        0x24 => new Guid(d.AsSpan(p, 16)).ToString().ToUpperInvariant(),
        _ => throw new SqlError(50000, $"type 0x{t:X2}")
    };

    // One RPC parameter: TYPE_INFO then value, as sqlite values (long, double, string, byte[], null).
    static object Val(byte[] d, ref int p)
    {
        byte t = d[p++];
        int fixedLen = t switch { 0x1F => 0, 0x30 or 0x32 => 1, 0x34 => 2, 0x38 or 0x3A or 0x3B or 0x7A => 4, 0x7F or 0x3C or 0x3D or 0x3E => 8, _ => -1 };
        if (fixedLen == 0) return null;
        if (fixedLen > 0) { var v = Fixed(t, fixedLen, d, p); p += fixedLen; return v; }
        if (t is 0x24 or 0x26 or 0x68 or 0x6D or 0x6E or 0x6F) { p++; int len = d[p++]; if (len == 0) return null; var v = Fixed(t, len, d, p); p += len; return v; }
        if (t is 0x6A or 0x6C)
        {
            p += 2; int scale = d[p++], len = d[p++]; if (len == 0) return null;
            var m = (decimal)new BigInteger(d.AsSpan(p + 1, len - 1), isUnsigned: true) / (decimal)Math.Pow(10, scale);
            bool pos = d[p] == 1; p += len; return Num(pos ? m : -m);
        }
        if (t == 0x28) { int len = d[p++]; if (len == 0) return null; int days = d[p] | d[p + 1] << 8 | d[p + 2] << 16; p += 3; return Fn.DtStr(new DateTime(1, 1, 1).AddDays(days)); }
        if (t is 0x29 or 0x2A or 0x2B)
        {
            int scale = d[p++], len = d[p++]; if (len == 0) return null;
            int tl = len - (t == 0x29 ? 0 : 3) - (t == 0x2B ? 2 : 0); long tt = 0;
            for (int k = tl - 1; k >= 0; k--) tt = tt * 256 + d[p + k];
            p += tl; var ts = TimeSpan.FromTicks(tt * (long)Math.Pow(10, 7 - scale));
            if (t == 0x29) return ts.ToString(@"hh\:mm\:ss\.fff");
            int days = d[p] | d[p + 1] << 8 | d[p + 2] << 16; p += 3 + (t == 0x2B ? 2 : 0);
            return Fn.DtStr(new DateTime(1, 1, 1).AddDays(days).Add(ts));
        }
        if (t is 0xA5 or 0xA7 or 0xAD or 0xAF or 0xE7 or 0xEF)
        {
            int max = BitConverter.ToUInt16(d, p); p += 2;
            Encoding enc = t is 0xE7 or 0xEF ? Encoding.Unicode : t is 0xA7 or 0xAF ? CodePage(d, p) : null;
            if (t is 0xA7 or 0xAF or 0xE7 or 0xEF) p += 5;
            byte[] b;
            if (max == 0xFFFF) b = Plp(d, ref p);
            else { int len = BitConverter.ToUInt16(d, p); p += 2; if (len == 0xFFFF) return null; b = d[p..(p + len)]; p += len; }
            return b == null ? null : enc != null ? enc.GetString(b) : b;
        }
        if (t is 0x22 or 0x23 or 0x63)
        {
            p += 4; Encoding enc = t == 0x63 ? Encoding.Unicode : t == 0x23 ? CodePage(d, p) : null;
            if (t != 0x22) p += 5;
            int len = BitConverter.ToInt32(d, p); p += 4; if (len < 0) return null;
            var b = d[p..(p + len)]; p += len; return enc != null ? enc.GetString(b) : b;
        }
        if (t == 0xF1) { p++; var b = Plp(d, ref p); return b == null ? null : Unicode(b).TrimStart('\uFEFF'); }
        throw new SqlError(8009, $"Parameter type 0x{t:X2} is not supported by the stand-in.");
    }

    // ---- result sets ----
    static CT? Declared(string decl)
    {
        // SQLite names a standard type (INT, TEXT, ...) in upper case, and an expression's column by its first value (NULL: BLOB).
        if (string.IsNullOrEmpty(decl) || decl is "TEXT" or "BLOB") return null;
        if (decl == "REAL") return CT.F8;
        string s = decl.Trim().ToLowerInvariant();
        if (s.Contains("bigint")) return CT.I8;
        if (s.Contains("smallint")) return CT.I2;
        if (s.Contains("tinyint")) return CT.I1;
        if (s.Contains("int")) return CT.I4;
        if (s == "bit") return CT.Bit;
        if (s.Contains("decimal") || s.Contains("numeric")) return CT.Dec;
        if (s.Contains("money")) return CT.Money;
        if (s.Contains("float") || s.Contains("double")) return CT.F8;
        if (s == "real") return CT.F4;
        if (s == "uniqueidentifier") return CT.Guid;
        if (s.Contains("binary") || s == "image" || s == "timestamp" || s == "rowversion" || s == "blob") return CT.Bin;
        if (s.Contains("char") || s.Contains("text") || s == "xml" || s == "sysname") return CT.Str;
        if (s.Contains("date") || s.Contains("time")) return CT.DT;
        return null;
    }

    static CT Infer(List<object[]> rows, int c)
    {
        bool any = false, real = false, text = false, blob = false, dates = true;
        foreach (var r in rows)
        {
            var v = r[c]; if (v == null) continue; any = true;
            if (v is double) real = true; else if (v is byte[]) blob = true; else if (v is string s) { text = true; dates &= Fn.IsDt(s); }
        }
        if (!any) return CT.Str;
        if (blob) return text || real ? CT.Str : CT.Bin;
        if (text) return dates && !real ? CT.DT : CT.Str;
        return real ? CT.F8 : CT.I4;
    }

    static object ToType(CT t, object v)
    {
        switch (t)
        {
            case CT.I1: case CT.I2: case CT.I4: case CT.I8:
                return v is long ? v : v is double dd && dd == Math.Floor(dd) ? (long)dd : v is string s && long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out var l) ? l : null;
            case CT.Bit: return v is long or double ? Convert.ToDouble(v) != 0 : v is string b && bool.TryParse(b, out var x) ? x : v is string b2 && (b2 == "0" || b2 == "1") ? b2 == "1" : null;
            case CT.Dec: case CT.Money:
                return v is long or double ? Convert.ToDecimal(v) : v is string s2 && decimal.TryParse(s2, NumberStyles.Float, CultureInfo.InvariantCulture, out var m) ? m : null;
            case CT.F4: case CT.F8: return v is long or double ? Convert.ToDouble(v) : v is string s3 && double.TryParse(s3, NumberStyles.Float, CultureInfo.InvariantCulture, out var f) ? f : null;
            case CT.DT: return (v is string or long or double) && Fn.TryDate(v, out var dt) && dt.Year >= 1753 ? dt : null;
            case CT.Guid: return v is string g && Guid.TryParse(g, out var gg) ? gg : v is byte[] gb && gb.Length == 16 ? new Guid(gb) : null;
            case CT.Bin: return v as byte[];
            default: return Fn.Str(v);
        }
    }

    public override void Rows(string[] names, string[] decl, List<object[]> rows)
    {
        Flush(true);
        int n = names.Length; var ct = new CT[n]; var scale = new int[n]; var plp = new bool[n];
        var vals = new object[rows.Count, n];
        for (int c = 0; c < n; c++)
        {
            ct[c] = Declared(decl[c]) ?? Infer(rows, c);
            for (int pass = 0; pass < 2; pass++)
            {
                bool ok = true;
                for (int r = 0; r < rows.Count && ok; r++)
                {
                    if (rows[r][c] == null) { vals[r, c] = null; continue; }
                    var v = ToType(ct[c], rows[r][c]);
                    if (v == null) { ok = false; break; }
                    vals[r, c] = v;
                    if (v is long l && (ct[c] == CT.I4 && (l > int.MaxValue || l < int.MinValue) || ct[c] is CT.I1 or CT.I2 && (l > short.MaxValue || l < 0 && ct[c] == CT.I1))) ct[c] = CT.I8;
                    if (v is decimal m) scale[c] = Math.Max(scale[c], Math.Min(18, (decimal.GetBits(m / 1.000000000000000000000000000000000m)[3] >> 16) & 0xFF));
                    if (v is string s && s.Length > 4000) plp[c] = true;
                }
                if (ok) break;
                // A column whose values don't all convert to the chosen type is sent as text
                // instead; SQL Server never changes a column's declared type.
                ct[c] = CT.Str; scale[c] = 0;
            }
            if (ct[c] == CT.Str && (decl[c] ?? "").Trim() is "ntext" or "text" or "xml") plp[c] = true;
        }
        w.Write((byte)0x81); w.Write((ushort)n);
        for (int c = 0; c < n; c++)
        {
            w.Write(0u); w.Write((ushort)0x0005);
            switch (ct[c])
            {
                case CT.I1: w.Write((byte)0x26); w.Write((byte)1); break;
                case CT.I2: w.Write((byte)0x26); w.Write((byte)2); break;
                case CT.I4: w.Write((byte)0x26); w.Write((byte)4); break;
                case CT.I8: w.Write((byte)0x26); w.Write((byte)8); break;
                case CT.Bit: w.Write((byte)0x68); w.Write((byte)1); break;
                // Decimal columns always report precision 38 and the largest scale seen in the
                // data, not the declared precision and scale that SQL Server sends.
                case CT.Dec: w.Write((byte)0x6A); w.Write((byte)17); w.Write((byte)38); w.Write((byte)scale[c]); break;
                case CT.Money: w.Write((byte)0x6E); w.Write((byte)8); break;
                case CT.F4: w.Write((byte)0x6D); w.Write((byte)4); break;
                case CT.F8: w.Write((byte)0x6D); w.Write((byte)8); break;
                // Date, time, datetime2 and datetimeoffset columns are all sent as datetime, so
                // values before 1753 make the column text and precision drops to 1/300 second. SQL
                // Server sends each of these with its own type.
                case CT.DT: w.Write((byte)0x6F); w.Write((byte)8); break;
                case CT.Guid: w.Write((byte)0x24); w.Write((byte)16); break;
                // Every string column is sent as nvarchar with Greek_CI_AS, including varchar and
                // char columns, which SQL Server sends with their own type.
                case CT.Str: w.Write((byte)0xE7); w.Write((ushort)(plp[c] ? 0xFFFF : 8000)); w.Write(Coll); break;
                case CT.Bin: w.Write((byte)0xA5); w.Write((ushort)0xFFFF); break;
            }
            BV(w, names[c]);
        }
        for (int r = 0; r < rows.Count; r++)
        {
            w.Write((byte)0xD1);
            for (int c = 0; c < n; c++) Value(ct[c], scale[c], plp[c], vals[r, c]);
        }
    }

    void Value(CT t, int scale, bool plp, object v)
    {
        if (v == null)
        {
            if (t == CT.Bin || (t == CT.Str && plp)) w.Write(ulong.MaxValue);
            else if (t == CT.Str) w.Write((ushort)0xFFFF);
            else w.Write((byte)0);
            return;
        }
        switch (t)
        {
            case CT.I1: w.Write((byte)1); w.Write((byte)(long)v); break;
            case CT.I2: w.Write((byte)2); w.Write((short)(long)v); break;
            case CT.I4: w.Write((byte)4); w.Write((int)(long)v); break;
            case CT.I8: w.Write((byte)8); w.Write((long)v); break;
            case CT.Bit: w.Write((byte)1); w.Write((byte)((bool)v ? 1 : 0)); break;
            case CT.Dec:
                var dm = (decimal)v; var mag = new BigInteger(Math.Round(Math.Abs(dm), scale) * (decimal)Math.Pow(10, scale)).ToByteArray();
                w.Write((byte)17); w.Write((byte)(dm < 0 ? 0 : 1)); var b16 = new byte[16]; Array.Copy(mag, b16, Math.Min(16, mag.Length)); w.Write(b16); break;
            case CT.Money: long mv = (long)Math.Round((decimal)v * 10000); w.Write((byte)8); w.Write((int)(mv >> 32)); w.Write((uint)mv); break;
            case CT.F4: w.Write((byte)4); w.Write((float)(double)v); break;
            case CT.F8: w.Write((byte)8); w.Write((double)v); break;
            case CT.DT:
                var d = (DateTime)v; int days = (d.Date - new DateTime(1900, 1, 1)).Days; long ticks = (long)Math.Round(d.TimeOfDay.Ticks / (TimeSpan.TicksPerSecond / 300.0));
                if (ticks >= 25920000) { days++; ticks = 0; }
                w.Write((byte)8); w.Write(days); w.Write((uint)ticks); break;
            case CT.Guid: w.Write((byte)16); w.Write(((Guid)v).ToByteArray()); break;
            case CT.Str:
                var sb = Encoding.Unicode.GetBytes((string)v);
                if (!plp) { w.Write((ushort)sb.Length); w.Write(sb); } else Chunks(sb);
                break;
            case CT.Bin: Chunks((byte[])v); break;
        }
    }

    void Chunks(byte[] b) { w.Write((ulong)b.Length); if (b.Length > 0) { w.Write(b.Length); w.Write(b); } w.Write(0); }
}
