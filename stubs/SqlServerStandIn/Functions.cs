// Stand-in for Microsoft SQL Server (TDS server over SQLite) for this project's tests and runs:
// T-SQL functions, conversions and collations registered on each SQLite connection.
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

sealed class SqlError : Exception
{
    public readonly int Number; public byte Class = 16;
    public SqlError(int number, string msg) : base(msg) { Number = number; }
}

static class Fn
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly CompareInfo Cmp = CultureInfo.GetCultureInfo("el-GR").CompareInfo;
    const CompareOptions CiOpt = CompareOptions.IgnoreCase | CompareOptions.IgnoreKanaType | CompareOptions.IgnoreWidth;
    public const string DtFmt = "yyyy-MM-dd HH:mm:ss.fff";
    static readonly Regex DtRe = new(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d{1,7})?$", RegexOptions.Compiled);
    static readonly string[] Fmts = { "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
        "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "d.M.yyyy", "d-M-yyyy", "yyyy/M/d" };
    static readonly string[] FmtsUs = { "M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "M-d-yyyy" };
    static readonly ConcurrentDictionary<string, Regex> LikeCache = new();

    public static object N(object v) => v is DBNull ? null : v;
    public static string DtStr(DateTime d) => d.ToString(DtFmt, Inv);
    public static bool IsDt(object v) => v is string s && DtRe.IsMatch(s);
    public static bool IsNum(object v) => v is long or double;

    public static bool TryDate(object v, out DateTime d, int style = 0)
    {
        d = default;
        switch (N(v))
        {
            case DateTime x: d = x; return true;
            case long or double when Convert.ToDouble(v) is > -693593 and < 2958463: d = new DateTime(1900, 1, 1).AddDays(Convert.ToDouble(v)); return true;
            case string s:
                s = s.Trim();
                if (style is 1 or 101 or 10 or 110 && DateTime.TryParseExact(s, FmtsUs, Inv, DateTimeStyles.None, out d)) return true;
                return DateTime.TryParseExact(s, Fmts, Inv, DateTimeStyles.None, out d) || DateTime.TryParse(s, Inv, DateTimeStyles.None, out d);
        }
        return false;
    }

    public static DateTime Date(object v, int style = 0) => TryDate(v, out var d, style) ? d
        : throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");

    public static string Str(object v) => N(v) switch
    {
        null => null,
        string s => s,
        double d => d.ToString(Inv),
        long l => l.ToString(Inv),
        byte[] b => "0x" + Convert.ToHexString(b),
        var o => Convert.ToString(o, Inv)
    };

    static double Dbl(object v) => v switch
    {
        long l => l, double d => d,
        string s when double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var x) => x,
        _ => throw new SqlError(8114, $"Error converting data type varchar to numeric ('{Str(v)}').")
    };

    public static object Plus(object a, object b)
    {
        a = N(a); b = N(b);
        if (a == null || b == null) return null;
        if (IsNum(a) && IsNum(b)) return a is long x && b is long y ? (object)(x + y) : Dbl(a) + Dbl(b);
        // A string that is neither numeric nor a date, plus a number, is concatenated here. SQL
        // Server instead converts the string to the number's type and fails with a conversion
        // error.
        if (a is string sa && IsNum(b)) return double.TryParse(sa, NumberStyles.Float, Inv, out _) ? Plus(Conv(b is long ? "bigint" : "float", sa), b)
            : IsDt(sa) ? DtStr(Date(sa).AddDays(Dbl(b))) : sa + Str(b);
        if (b is string && IsNum(a)) return Plus(b, a) is var r && r is string && !IsDt(r) ? Str(a) + b : r;
        if (a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
        return Str(a) + Str(b);
    }

    // CAST/CONVERT: type is the T-SQL type text in lower case, e.g. "varchar(5)", "decimal(18,2)".
    public static object Conv(string type, object v, int style = 0)
    {
        v = N(v);
        if (v == null) return null;
        int p = type.IndexOf('('); string arg = p >= 0 ? type[(p + 1)..type.IndexOf(')')] : null; string b = p >= 0 ? type[..p] : type;
        switch (b)
        {
            // Integer targets give a 64-bit value with no range check, and a decimal string such
            // as '1.5' is truncated to 1. SQL Server instead raises an overflow error for values
            // outside int, smallint or tinyint, and rejects '1.5' with error 245.
            case "int": case "bigint": case "smallint": case "tinyint":
                if (v is long) return v;
                if (v is double dd) return (long)Math.Truncate(dd);
                if (v is string s && long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out var l)) return l;
                if (v is string s2 && decimal.TryParse(s2.Trim(), NumberStyles.Float, Inv, out var dm)) return (long)decimal.Truncate(dm);
                throw new SqlError(245, $"Conversion failed when converting the varchar value '{Str(v)}' to data type int.");
            case "bit":
                if (v is string bs && (bs.Equals("true", StringComparison.OrdinalIgnoreCase) || bs.Equals("false", StringComparison.OrdinalIgnoreCase))) return bs.Length == 4 ? 1L : 0L;
                return Dbl(v) != 0 ? 1L : 0L;
            // In this stub, decimal and numeric are computed as double, and money and smallmoney
            // are not rounded to four places. SQL Server keeps exact decimal values and rounds
            // money to four decimals.
            case "decimal": case "numeric": case "money": case "smallmoney": case "float": case "real":
                double x = Dbl(v);
                if (b is "decimal" or "numeric")
                {
                    int sc = arg != null && arg.Contains(',') ? int.Parse(arg.Split(',')[1]) : 0;
                    x = Math.Round(x, sc, MidpointRounding.AwayFromZero);
                    if (sc == 0 && Math.Abs(x) < 9e18) return (long)x;
                }
                return x;
            case "datetime": case "smalldatetime": case "datetime2": case "datetimeoffset": return DtStr(Date(v, style));
            case "date": return DtStr(Date(v, style).Date);
            case "time": return Date(v, style).ToString("HH:mm:ss.fff", Inv);
            // Strings always become their UTF-16 bytes here. SQL Server gives single-byte code
            // page bytes when the source is varchar.
            case "varbinary": case "binary": case "image": return v is byte[] ? v : Encoding.Unicode.GetBytes(Str(v));
            default:
                string r = v is string && (IsDt(v) || style != 0 && TryDate(v, out _)) ? DateText(Date(v), style) : Str(v);
                // Without a length the text is left whole. SQL Server cuts a CAST or CONVERT to
                // varchar or nvarchar with no length to 30 characters.
                if (int.TryParse(arg, out int n) && n > 0 && r.Length > n) r = r[..n];
                return r;
        }
    }

    static string DateText(DateTime d, int style)
    {
        string f = style switch
        {
            1 => "MM/dd/yy", 101 => "MM/dd/yyyy", 2 => "yy.MM.dd", 102 => "yyyy.MM.dd", 3 => "dd/MM/yy", 103 => "dd/MM/yyyy", 4 => "dd.MM.yy", 104 => "dd.MM.yyyy",
            5 => "dd-MM-yy", 105 => "dd-MM-yyyy", 8 or 108 or 24 => "HH:mm:ss", 10 => "MM-dd-yy", 110 => "MM-dd-yyyy", 11 => "yy/MM/dd", 111 => "yyyy/MM/dd",
            12 => "yyMMdd", 112 => "yyyyMMdd", 20 or 120 => "yyyy-MM-dd HH:mm:ss", 21 or 121 or 25 => "yyyy-MM-dd HH:mm:ss.fff", 23 => "yyyy-MM-dd",
            126 or 127 => "yyyy-MM-ddTHH:mm:ss.fff", 114 => "HH:mm:ss:fff", _ => null
        };
        if (f != null) return d.ToString(f, Inv);
        int h = d.Hour % 12 == 0 ? 12 : d.Hour % 12;
        return d.ToString("MMM", Inv) + " " + d.Day.ToString().PadLeft(2) + " " + d.Year + " " + h.ToString().PadLeft(2) + ":" + d.ToString("mm", Inv) + (d.Hour < 12 ? "AM" : "PM");
    }

    static string Part(string p) => p switch
    {
        "yy" or "yyyy" => "year", "qq" or "q" => "quarter", "mm" or "m" => "month", "dy" or "y" => "dayofyear", "dd" or "d" => "day",
        "wk" or "ww" => "week", "dw" or "w" => "weekday", "hh" => "hour", "mi" or "n" => "minute", "ss" or "s" => "second", "ms" => "millisecond", _ => p
    };

    /// <summary>
    /// Weekday and week always count Sunday as the first day, unlike SQL Server, where both follow
    /// SET DATEFIRST.
    /// </summary>
    static long DatePart(string p, DateTime d) => Part(p) switch
    {
        "year" => d.Year, "quarter" => (d.Month - 1) / 3 + 1, "month" => d.Month, "dayofyear" => d.DayOfYear, "day" => d.Day,
        "week" => (d.DayOfYear + (int)new DateTime(d.Year, 1, 1).DayOfWeek - 1) / 7 + 1, "weekday" => (int)d.DayOfWeek + 1,
        "hour" => d.Hour, "minute" => d.Minute, "second" => d.Second, "millisecond" => d.Millisecond,
        _ => throw new SqlError(155, $"'{p}' is not a recognized datepart option.")
    };

    static DateTime DateAdd(string p, double n, DateTime d) => Part(p) switch
    {
        "year" => d.AddYears((int)n), "quarter" => d.AddMonths(3 * (int)n), "month" => d.AddMonths((int)n), "week" => d.AddDays(7 * (int)n),
        "day" or "dayofyear" or "weekday" => d.AddDays((int)n), "hour" => d.AddHours((int)n), "minute" => d.AddMinutes((int)n),
        "second" => d.AddSeconds((int)n), "millisecond" => d.AddMilliseconds((int)n), _ => throw new SqlError(155, $"'{p}' is not a recognized dateadd option.")
    };

    static long DateDiff(string p, DateTime a, DateTime b)
    {
        long T(DateTime d, long unit) => d.Ticks / unit;
        return Part(p) switch
        {
            "year" => b.Year - a.Year, "quarter" => (b.Year - a.Year) * 4 + (b.Month - 1) / 3 - (a.Month - 1) / 3,
            "month" => (b.Year - a.Year) * 12 + b.Month - a.Month, "day" or "dayofyear" or "weekday" => (long)(b.Date - a.Date).TotalDays,
            "week" => (long)((b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).TotalDays / 7),
            "hour" => T(b, TimeSpan.TicksPerHour) - T(a, TimeSpan.TicksPerHour), "minute" => T(b, TimeSpan.TicksPerMinute) - T(a, TimeSpan.TicksPerMinute),
            "second" => T(b, TimeSpan.TicksPerSecond) - T(a, TimeSpan.TicksPerSecond), "millisecond" => T(b, TimeSpan.TicksPerMillisecond) - T(a, TimeSpan.TicksPerMillisecond),
            _ => throw new SqlError(155, $"'{p}' is not a recognized datediff option.")
        };
    }

    static object Like(object pat, object val, object esc)
    {
        string p = Str(pat), v = Str(val), e = Str(esc);
        if (p == null || v == null) return null;
        var re = LikeCache.GetOrAdd(p + "\0" + e, _ =>
        {
            var sb = new StringBuilder("^");
            for (int i = 0; i < p.Length; i++)
            {
                char c = p[i];
                if (e != null && e.Length > 0 && c == e[0] && i + 1 < p.Length) sb.Append(Regex.Escape(p[++i].ToString()));
                else if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (c == '[' && p.IndexOf(']', i + 1) > i + 1)
                {
                    int j = p.IndexOf(']', i + 1); string set = p[(i + 1)..j]; bool neg = set.StartsWith('^'); if (neg) set = set[1..];
                    sb.Append('[').Append(neg ? "^" : "").Append(Regex.Escape(set).Replace("\\-", "-").Replace("]", "\\]")).Append(']'); i = j;
                }
                else sb.Append(Regex.Escape(c.ToString()));
            }
            return new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.CultureInvariant | RegexOptions.Singleline);
        });
        return re.IsMatch(v) ? 1L : 0L;
    }

    public static string ObjName(object v)
    {
        string s = Str(v); if (s == null) return null;
        var parts = s.Split('.'); return parts[^1].Trim().Trim('[', ']', '"');
    }

    public static void Register(SqliteConnection c, Session ses)
    {
        c.CreateCollation("CI", (a, b) => Cmp.Compare(a.TrimEnd(' '), b.TrimEnd(' '), CiOpt));
        c.CreateCollation("CIAI", (a, b) => Cmp.Compare(a.TrimEnd(' '), b.TrimEnd(' '), CiOpt | CompareOptions.IgnoreNonSpace));
        c.CreateCollation("DT", (a, b) => a.Length == 23 && b.Length == 23 ? string.CompareOrdinal(a, b) : string.CompareOrdinal(TryDate(a, out var x) ? DtStr(x) : a, TryDate(b, out var y) ? DtStr(y) : b));
        c.CreateFunction<object, object, object>("like", (p, v) => Like(p, v, null));
        c.CreateFunction<object, object, object, object>("like", Like);
        c.CreateFunction<object, object, object>("tplus", Plus);
        c.CreateFunction("tsql_convert", (object[] a) => Conv(Str(a[0]), a[1], a.Length > 2 && N(a[2]) != null ? (int)Dbl(a[2]) : 0));
        c.CreateFunction<object, object>("tsql_len", v => N(v) == null ? null : (long)Str(v).TrimEnd(' ').Length);
        c.CreateFunction<object, object, object>("tsql_left", (v, n) => N(v) == null ? null : Str(v)[..Math.Min(Str(v).Length, Math.Max(0, (int)Dbl(n)))]);
        c.CreateFunction<object, object, object>("tsql_right", (v, n) => N(v) == null ? null : Str(v)[Math.Max(0, Str(v).Length - Math.Max(0, (int)Dbl(n)))..]);
        c.CreateFunction("tsql_charindex", (object[] a) => N(a[0]) == null || N(a[1]) == null ? null
            : (object)(long)(Str(a[1]).IndexOf(Str(a[0]), Math.Min(Str(a[1]).Length, Math.Max(0, a.Length > 2 ? (int)Dbl(a[2]) - 1 : 0)), StringComparison.OrdinalIgnoreCase) + 1));
        c.CreateFunction<object, object>("tsql_year", v => N(v) == null ? null : Date(v).Year);
        c.CreateFunction<object, object>("tsql_month", v => N(v) == null ? null : Date(v).Month);
        c.CreateFunction<object, object>("tsql_day", v => N(v) == null ? null : Date(v).Day);
        c.CreateFunction<object, object, object>("tsql_datepart", (p, v) => N(v) == null ? null : DatePart(Str(p), Date(v)));
        c.CreateFunction<object, object, object>("tsql_datename", (p, v) => N(v) == null ? null : Part(Str(p)) switch
        {
            "month" => Date(v).ToString("MMMM", Inv), "weekday" => Date(v).DayOfWeek.ToString(), _ => DatePart(Str(p), Date(v)).ToString()
        });
        c.CreateFunction<object, object, object, object>("tsql_dateadd", (p, n, v) => N(v) == null || N(n) == null ? null : DtStr(DateAdd(Str(p), Dbl(n), Date(v))));
        c.CreateFunction<object, object, object, object>("tsql_datediff", (p, a, b) => N(a) == null || N(b) == null ? null : DateDiff(Str(p), Date(a), Date(b)));
        c.CreateFunction("tsql_newid", () => Guid.NewGuid().ToString().ToUpperInvariant());
        c.CreateFunction<object, object>("tsql_upper", v => v is string s ? s.ToUpperInvariant() : N(v));
        c.CreateFunction<object, object>("tsql_lower", v => v is string s ? s.ToLowerInvariant() : N(v));
        c.CreateFunction<object, object>("tsql_ceiling", v => N(v) == null ? null : v is long ? v : Math.Ceiling(Dbl(v)));
        c.CreateFunction<object, object>("tsql_floor", v => N(v) == null ? null : v is long ? v : Math.Floor(Dbl(v)));
        c.CreateFunction<object, object, object>("tsql_power", (a, b) => N(a) == null || N(b) == null ? null : Math.Pow(Dbl(a), Dbl(b)));
        c.CreateFunction<object, object>("tsql_space", n => N(n) == null ? null : new string(' ', Math.Max(0, (int)Dbl(n))));
        c.CreateFunction<object, object, object>("tsql_replicate", (s, n) => N(s) == null ? null : string.Concat(Enumerable.Repeat(Str(s), Math.Max(0, (int)Dbl(n)))));
        // A result longer than the given length is returned in full, unlike SQL Server's STR,
        // which returns asterisks in that case.
        c.CreateFunction("tsql_str", (object[] a) => N(a[0]) == null ? null
            : Math.Round(Dbl(a[0]), a.Length > 2 ? (int)Dbl(a[2]) : 0).ToString("F" + (a.Length > 2 ? (int)Dbl(a[2]) : 0), Inv).PadLeft(a.Length > 1 ? (int)Dbl(a[1]) : 10));
        c.CreateFunction<object, object>("tsql_isnumeric", v => IsNum(v) || (v is string s && double.TryParse(s, NumberStyles.Float, Inv, out _)) ? 1L : 0L);
        c.CreateFunction<object, object>("tsql_isdate", v => v is string && TryDate(v, out _) ? 1L : 0L);
        c.CreateFunction<object, object>("tsql_objname", ObjName);
        c.CreateFunction<object, object>("tsql_ai", v => v is string s ? new string(s.Normalize(NormalizationForm.FormD).Where(ch => CharUnicodeInfo.GetUnicodeCategory(ch) != UnicodeCategory.NonSpacingMark).ToArray()) : N(v));
        c.CreateFunction("tsql_dbname", (object[] a) => a.Length == 0 || N(a[0]) == null ? ses.Db : ses.Srv.Names().ElementAtOrDefault((int)Dbl(a[0]) - 1));
        c.CreateFunction("tsql_dbid", (object[] a) => a.Length == 0 || N(a[0]) == null ? ses.Srv.DbId(ses.Db) : ses.Srv.DbId(Str(a[0])));
        // Apart from the machine name, these properties give fixed values rather than those of a
        // running SQL Server instance.
        c.CreateFunction<object, object>("tsql_serverproperty", p => Str(p)?.ToLowerInvariant() switch
        {
            "machinename" or "servername" or "computernamephysicalnetbios" => Environment.MachineName, "productversion" => "16.0.1000.6",
            "edition" => "Developer Edition (64-bit)", "engineedition" => 3L, "collation" => "Greek_CI_AS", "isintegratedsecurityonly" => 0L, _ => null
        });
        c.CreateFunction("tsql_user", (object[] a) => "dbo");
        c.CreateFunction("tsql_host", () => Environment.MachineName);
    }
}
