// Stand-in for SQL Server (see Program.cs): SQL Server column types as TDS writes them, and
// parameter values as TDS reads them.
using System.Globalization;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>A result column's SQL Server type, parsed from a type name such as nvarchar(50).</summary>
class SqlType
{
    public string Name;
    public int Length;
    public byte Precision = 18, Scale;

    public static readonly string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";

    public static SqlType Parse(string declared)
    {
        var t = new SqlType();
        declared = (declared ?? "").Trim().ToLowerInvariant();
        int paren = declared.IndexOf('(');
        t.Name = paren < 0 ? declared : declared.Substring(0, paren).Trim();
        if (paren >= 0)
        {
            string[] args = declared.Substring(paren + 1).TrimEnd(')').Split(',');
            if (args[0].Trim() == "max") t.Length = -1;
            else if (int.TryParse(args[0], out int n)) { t.Length = n; t.Precision = (byte)Math.Min(38, n); }
            if (args.Length > 1 && byte.TryParse(args[1], out byte s)) t.Scale = s;
        }
        // Non-Unicode strings become nvarchar or nchar, and date, datetime2 and smalldatetime
        // become datetime, so clients see these types rather than the ones SQL Server would
        // report.
        t.Name = t.Name switch
        {
            "integer" => "int",
            "numeric" => "decimal",
            "text" or "ntext" or "xml" or "sql_variant" or "sysname" or "" => "nvarchar",
            "varchar" => "nvarchar",
            "char" => "nchar",
            "date" or "datetime2" or "smalldatetime" => "datetime",
            "image" or "binary" or "timestamp" or "rowversion" or "blob" => "varbinary",
            _ => t.Name,
        };
        if (t.Name == "nvarchar" && (declared.StartsWith("text") || declared.StartsWith("ntext") || declared.StartsWith("xml") || declared.StartsWith("sql_variant") || declared == "" || declared.StartsWith("varchar(max")))
            t.Length = -1;
        if (t.Name is "nvarchar" or "nchar" && t.Length == 0) t.Length = declared.StartsWith("sysname") ? 128 : 4000;
        if (t.Name is "nvarchar" or "nchar" && t.Length > 4000) t.Length = -1;
        return t;
    }

    /// <summary>The type of a value that SQLite returned for a column with no known type.</summary>
    public static SqlType OfValue(object v) => Parse(v switch
    {
        long l => l is >= int.MinValue and <= int.MaxValue ? "int" : "bigint",
        double => "float",
        byte[] => "varbinary(max)",
        null or DBNull => "int",
        _ => "nvarchar(max)",
    });

    bool Plp => Length == -1 && Name is "nvarchar" or "nchar" or "varbinary";

    public void WriteTypeInfo(BinaryWriter w)
    {
        switch (Name)
        {
            case "tinyint": w.Write((byte)0x26); w.Write((byte)1); break;
            case "smallint": w.Write((byte)0x26); w.Write((byte)2); break;
            case "bigint": w.Write((byte)0x26); w.Write((byte)8); break;
            case "bit": w.Write((byte)0x68); w.Write((byte)1); break;
            case "money": w.Write((byte)0x6E); w.Write((byte)8); break;
            case "smallmoney": w.Write((byte)0x6E); w.Write((byte)4); break;
            case "decimal": w.Write((byte)0x6A); w.Write((byte)17); w.Write(Precision); w.Write(Scale); break;
            case "float": w.Write((byte)0x6D); w.Write((byte)8); break;
            case "real": w.Write((byte)0x6D); w.Write((byte)4); break;
            case "datetime": w.Write((byte)0x6F); w.Write((byte)8); break;
            case "uniqueidentifier": w.Write((byte)0x24); w.Write((byte)16); break;
            case "nvarchar":
            case "nchar":
                w.Write((byte)(Name == "nchar" && !Plp ? 0xEF : 0xE7));
                w.Write((ushort)(Plp ? 0xFFFF : Length * 2));
                w.Write(TokenWriter.Collation);
                break;
            case "varbinary": w.Write((byte)0xA5); w.Write((ushort)(Plp ? 0xFFFF : Math.Max(1, Length))); break;
            // Types not handled above, such as time or datetimeoffset, go out as a 4-byte int,
            // where SQL Server sends each its own TDS type.
            default: w.Write((byte)0x26); w.Write((byte)4); break;
        }
    }

    public void WriteValue(BinaryWriter w, object v)
    {
        bool isNull = v == null || v is DBNull;
        switch (Name)
        {
            case "nvarchar":
            case "nchar":
            case "varbinary":
                byte[] bytes = isNull ? null : v is byte[] b ? b : Encoding.Unicode.GetBytes(Text(v));
                if (Name == "nchar" && bytes != null && !Plp && bytes.Length < Length * 2)
                    bytes = Encoding.Unicode.GetBytes(Text(v).PadRight(Length));
                if (Plp)
                {
                    if (bytes == null) { w.Write(ulong.MaxValue); return; }
                    w.Write((ulong)bytes.Length);
                    if (bytes.Length > 0) { w.Write(bytes.Length); w.Write(bytes); }
                    w.Write(0);
                }
                else if (bytes == null) w.Write((ushort)0xFFFF);
                else { w.Write((ushort)bytes.Length); w.Write(bytes); }
                return;
        }
        if (isNull) { w.Write((byte)0); return; }
        switch (Name)
        {
            case "tinyint": w.Write((byte)1); w.Write((byte)Convert.ToInt64(v, CultureInfo.InvariantCulture)); break;
            case "smallint": w.Write((byte)2); w.Write((short)Convert.ToInt64(v, CultureInfo.InvariantCulture)); break;
            case "bigint": w.Write((byte)8); w.Write(Convert.ToInt64(v, CultureInfo.InvariantCulture)); break;
            case "bit": w.Write((byte)1); w.Write((byte)(Convert.ToDouble(v, CultureInfo.InvariantCulture) != 0 ? 1 : 0)); break;
            case "money":
                long cents = (long)Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture) * 10000);
                w.Write((byte)8); w.Write((int)(cents >> 32)); w.Write((uint)cents);
                break;
            case "smallmoney": w.Write((byte)4); w.Write((int)Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture) * 10000)); break;
            case "decimal":
                decimal d = Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), Scale);
                var scaled = new BigInteger(Math.Abs(d) * (decimal)Math.Pow(10, Scale));
                byte[] digits = new byte[16];
                scaled.ToByteArray().Take(16).ToArray().CopyTo(digits, 0);
                w.Write((byte)17); w.Write((byte)(d < 0 ? 0 : 1)); w.Write(digits);
                break;
            case "float": w.Write((byte)8); w.Write(Convert.ToDouble(v, CultureInfo.InvariantCulture)); break;
            case "real": w.Write((byte)4); w.Write(Convert.ToSingle(v, CultureInfo.InvariantCulture)); break;
            case "datetime":
                DateTime dt = ToDate(v);
                w.Write((byte)8);
                w.Write((dt.Date - new DateTime(1900, 1, 1)).Days);
                w.Write((uint)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3));
                break;
            case "uniqueidentifier": w.Write((byte)16); w.Write(Guid.Parse(Text(v)).ToByteArray()); break;
            default: w.Write((byte)4); w.Write((int)Convert.ToInt64(v, CultureInfo.InvariantCulture)); break;
        }
    }

    public static string Text(object v) => v switch
    {
        double d => d.ToString("R", CultureInfo.InvariantCulture),
        IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        _ => v?.ToString(),
    };

    public static DateTime ToDate(object v) => v is DateTime dt ? dt : DateTime.Parse(Text(v), CultureInfo.InvariantCulture);

    /// <summary>Reads one RPC parameter value (TYPE_INFO then the value) as what SQLite binds.</summary>
    public static object ReadParameter(BinaryReader r, out string typeName)
    {
        byte type = r.ReadByte();
        switch (type)
        {
            case 0x26: // INTN
            {
                typeName = "int";
                r.ReadByte();
                int len = r.ReadByte();
                return len switch { 0 => null, 1 => (long)r.ReadByte(), 2 => (long)r.ReadInt16(), 4 => (long)r.ReadInt32(), _ => r.ReadInt64() };
            }
            case 0x6D: // FLTN
            {
                typeName = "float"; r.ReadByte();
                int len = r.ReadByte();
                return len == 0 ? null : len == 4 ? (double)r.ReadSingle() : r.ReadDouble();
            }
            case 0x6F: // DATETIMN
            {
                typeName = "datetime"; r.ReadByte();
                int len = r.ReadByte();
                if (len == 0) return null;
                DateTime dt = len == 4
                    ? new DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                    : new DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(Math.Round(r.ReadUInt32() / 0.3));
                return dt.ToString(DateFormat, CultureInfo.InvariantCulture);
            }
            case 0xE7: // NVARCHAR
            {
                ushort max = r.ReadUInt16();
                r.ReadBytes(5);
                typeName = "nvarchar";
                byte[] data;
                if (max == 0xFFFF) data = ReadPlp(r);
                else { ushort len = r.ReadUInt16(); data = len == 0xFFFF ? null : r.ReadBytes(len); }
                return data == null ? null : Encoding.Unicode.GetString(data);
            }
            default:
                // Only integer, float, datetime and nvarchar parameters are read; bit, decimal,
                // varchar, varbinary and others fail here, though SQL Server accepts them.
                throw new NotSupportedException($"Parameter type 0x{type:X2} is not supported.");
        }
    }

    static byte[] ReadPlp(BinaryReader r)
    {
        ulong total = r.ReadUInt64();
        if (total == ulong.MaxValue) return null;
        var data = new MemoryStream();
        for (int len = r.ReadInt32(); len != 0; len = r.ReadInt32()) data.Write(r.ReadBytes(len));
        return data.ToArray();
    }
}
