// Stand-in for SQL Server (see Program.cs): the SQLite files that hold the database, one per
// schema, and the T-SQL functions that the translated statements call.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

/// <summary>
/// Registers a few T-SQL functions on each SQLite connection; unlike SQL Server, only some date
/// parts and conversion styles work.
/// </summary>
static class Database
{
    static string _folder;
    static string[] _schemas;

    /// <summary>Loads the data script into new files in a temporary folder.</summary>
    public static void Create(string script)
    {
        string sql = File.ReadAllText(script);
        _folder = Path.Combine(Path.GetTempPath(), "sqlserver-standin-" + Environment.ProcessId);
        if (Directory.Exists(_folder)) Directory.Delete(_folder, true);
        Directory.CreateDirectory(_folder);
        _schemas = Regex.Matches(sql, @"CREATE TABLE (\w+)\.", RegexOptions.IgnoreCase).Select(m => m.Groups[1].Value).Distinct().ToArray();
        using var db = Open();
        using var cmd = db.CreateCommand();
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
    }

    public static SqliteConnection Open()
    {
        var db = new SqliteConnection("Data Source=" + Path.Combine(_folder, "main.db"));
        db.Open();
        using var cmd = db.CreateCommand();
        cmd.CommandText = "PRAGMA journal_mode=WAL;" + string.Concat(_schemas.Select(s => $"ATTACH DATABASE '{Path.Combine(_folder, s + ".db")}' AS \"{s}\";"));
        cmd.ExecuteNonQuery();
        db.CreateFunction("tsql_add", (object a, object b) => Add(a, b), isDeterministic: true);
        db.CreateFunction("tsql_convert", (string type, object value) => Convert(type, value, null), isDeterministic: true);
        db.CreateFunction("tsql_convert", (string type, object value, object style) => Convert(type, value, style), isDeterministic: true);
        db.CreateFunction("tsql_datepart", (string part, object date) => date == null ? null : (object)DatePart(part, SqlType.ToDate(date)), isDeterministic: true);
        db.CreateFunction("tsql_dateadd", (string part, long n, object date) => date == null ? null : DateText(DateAdd(part, n, SqlType.ToDate(date))), isDeterministic: true);
        db.CreateFunction("tsql_datediff", (string part, object a, object b) => a == null || b == null ? null : (object)DateDiff(part, SqlType.ToDate(a), SqlType.ToDate(b)), isDeterministic: true);
        return db;
    }

    static string DateText(DateTime d) => d.ToString(SqlType.DateFormat, CultureInfo.InvariantCulture);

    /// <summary>T-SQL's +: string concatenation when either side is text, otherwise addition.</summary>
    static object Add(object a, object b)
    {
        if (a == null || b == null) return null;
        // Text on either side is concatenated here, unlike SQL Server, which converts the text to
        // the number type when the other side is numeric.
        if (a is string || b is string) return SqlType.Text(a) + SqlType.Text(b);
        if (a is long x && b is long y) return x + y;
        return System.Convert.ToDouble(a, CultureInfo.InvariantCulture) + System.Convert.ToDouble(b, CultureInfo.InvariantCulture);
    }

    /// <summary>T-SQL's CONVERT and CAST, to the storage that the stand-in keeps for each type.</summary>
    internal static object Convert(string type, object value, object style)
    {
        if (value == null) return null;
        var t = SqlType.Parse(type);
        var inv = CultureInfo.InvariantCulture;
        switch (t.Name)
        {
            case "int": case "smallint": case "tinyint": case "bigint":
                return value is string s ? long.Parse(s.Trim(), inv) : (long)System.Convert.ToDouble(value, inv);
            case "float":
                return System.Convert.ToDouble(value, inv);
            case "datetime":
                // Style 101 is the only style read here; SQL Server honours many other styles,
                // which this stub ignores.
                if (value is string text && style != null && System.Convert.ToInt64(style, inv) == 101)
                    return DateText(DateTime.ParseExact(text.Replace(" ", ""), new[] { "M/d/yyyy", "MM/dd/yyyy" }, inv, DateTimeStyles.None));
                return DateText(SqlType.ToDate(value));
            case "nvarchar": case "nchar":
                string str = SqlType.Text(value);
                if (t.Length > 0 && str.Length > t.Length) str = str.Substring(0, t.Length);
                return t.Name == "nchar" && t.Length > 0 ? str.PadRight(t.Length) : str;
            default:
                return value;
        }
    }

    /// <summary>
    /// DatePart, DateAdd and DateDiff each accept only two or three parts; SQL Server accepts many
    /// more, which throw NotSupportedException here.
    /// </summary>
    static int DatePart(string part, DateTime d) => part switch
    {
        "year" => d.Year,
        "month" => d.Month,
        "day" => d.Day,
        _ => throw new NotSupportedException("DATEPART " + part),
    };

    static DateTime DateAdd(string part, long n, DateTime d) => part switch
    {
        "year" => d.AddYears((int)n),
        "day" => d.AddDays(n),
        _ => throw new NotSupportedException("DATEADD " + part),
    };

    /// <summary>T-SQL's DATEDIFF: the number of boundaries of the part crossed from a to b.</summary>
    static long DateDiff(string part, DateTime a, DateTime b)
    {
        long Units(long unitTicks) => b.Ticks / unitTicks - a.Ticks / unitTicks;
        return part switch
        {
            "day" => Units(TimeSpan.TicksPerDay),
            "millisecond" => Units(TimeSpan.TicksPerMillisecond),
            _ => throw new NotSupportedException("DATEDIFF " + part),
        };
    }
}
