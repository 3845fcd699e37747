// Stand-in for SQL Server (see Program.cs): one client connection. Runs batches, RPC calls and
// transaction requests on its own SQLite connection, and reports statistics and plans.
using System.Collections.Concurrent;
using System.Diagnostics;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

class Session : IDisposable
{
    public const string ProductVersion = "10.50.1600.1";
    public const string Version = "Microsoft SQL Server 2008 R2 (RTM) - 10.50.1600.1 (X64) (SQLite stand-in)";
    public static readonly ConcurrentDictionary<int, Session> All = new();

    public readonly int Spid;
    readonly SqliteConnection _db;
    SqliteTransaction _tx;
    bool _statisticsIO, _statisticsTime, _statisticsXml, _showplanXml;
    /// <summary>
    /// Variables live for the whole connection here, whereas SQL Server drops them at the end of
    /// each batch.
    /// </summary>
    readonly Dictionary<string, (string Type, object Value)> _variables = new(StringComparer.OrdinalIgnoreCase);
    public string LastStatement = "";

    public Session(int spid)
    {
        Spid = spid;
        _db = Database.Open();
    }

    public void Dispose()
    {
        _tx?.Dispose();
        _db.Dispose();
    }

    public string VariableType(string name) => _variables.TryGetValue(name, out var v) ? v.Type : null;

    public string ColumnType(string schema, string table, string column)
    {
        using var cmd = Command($"SELECT type FROM pragma_table_info('{table.Replace("'", "''")}', '{schema.Replace("'", "''")}') WHERE name = @name COLLATE NOCASE");
        cmd.Parameters.AddWithValue("@name", column);
        return cmd.ExecuteScalar() as string;
    }

    SqliteCommand Command(string sql)
    {
        var cmd = _db.CreateCommand();
        cmd.CommandText = sql;
        cmd.Transaction = _tx;
        return cmd;
    }

    public void RunBatch(string sql, TokenWriter output)
    {
        if (!sql.Contains("sys.dm_exec_connections")) LastStatement = sql;
        Run(sql, new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), output, 0xFD, true);
    }

    /// <summary>An RPC request: sp_executesql with its statement, declarations and values.</summary>
    public void RunRpc(BinaryReader r, TokenWriter output)
    {
        ushort nameLength = r.ReadUInt16();
        string proc = nameLength == 0xFFFF ? (r.ReadUInt16() == 10 ? "sp_executesql" : "") : new string(r.ReadChars(nameLength));
        r.ReadUInt16();
        var values = new List<(string Name, object Value, string Type)>();
        while (r.BaseStream.Position < r.BaseStream.Length)
        {
            string name = new string(r.ReadChars(r.ReadByte()));
            r.ReadByte();
            object value = SqlType.ReadParameter(r, out string type);
            values.Add((name, value, type));
        }
        // Only sp_executesql can be called; any other procedure gets error 2812 even where SQL
        // Server has it.
        if (!proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) || values.Count == 0)
        {
            Error(output, 2812, $"Could not find stored procedure '{proc}'.", 0xFE);
            return;
        }
        string statement = (string)values[0].Value;
        string declarations = values.Count > 1 ? (string)values[1].Value : "";
        LastStatement = (string.IsNullOrEmpty(declarations) ? "" : "(" + declarations + ")") + statement;
        var parameters = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        for (int i = 2; i < values.Count; i++) parameters[values[i].Name] = values[i].Value;
        if (Run(statement, parameters, output, 0xFF, false))
        {
            output.W.Write((byte)0x79);
            output.W.Write(0);
            output.Done(0xFE, 0, 0xE0, 0);
        }
    }

    /// <summary>A transaction manager request: begin, commit or rollback.</summary>
    public void RunTransactionRequest(BinaryReader r, TokenWriter output)
    {
        ushort request = r.ReadUInt16();
        byte[] descriptor = BitConverter.GetBytes((long)Spid);
        switch (request)
        {
            case 5:
                _tx ??= _db.BeginTransaction();
                output.EnvChange(8, descriptor, Array.Empty<byte>());
                break;
            case 7:
            case 8:
                if (_tx != null) { if (request == 7) _tx.Commit(); else _tx.Rollback(); _tx.Dispose(); _tx = null; }
                output.EnvChange((byte)(request == 7 ? 9 : 10), Array.Empty<byte>(), descriptor);
                break;
        }
        output.Done(0xFD, 0, 0, 0);
    }

    void Error(TokenWriter output, int number, string message, byte doneToken)
    {
        output.Message(true, number, 1, 16, message);
        output.Done(doneToken, TokenWriter.DoneError, 0, 0);
    }

    /// <summary>Parses and runs the statements of a batch; false when it stopped at an error.</summary>
    bool Run(string sql, Dictionary<string, object> parameters, TokenWriter output, byte doneToken, bool final)
    {
        var compile = Stopwatch.StartNew();
        var parser = new TSql100Parser(true);
        var script = (TSqlScript)parser.Parse(new StringReader(sql), out IList<ParseError> errors);
        if (errors.Count > 0)
        {
            // Every parse error is reported as number 102 with the parser's message, not the
            // number SQL Server would give.
            Error(output, 102, errors[0].Message, final ? (byte)0xFD : doneToken);
            return false;
        }
        var statements = script.Batches.SelectMany(b => b.Statements).ToList();
        if (_statisticsTime && statements.Any(s => s is SelectStatement or InsertStatement or UpdateStatement or DeleteStatement))
            output.Message(false, 0, 1, 0, $"SQL Server parse and compile time: \n   CPU time = 0 ms, elapsed time = {compile.ElapsedMilliseconds} ms.");
        for (int i = 0; i < statements.Count; i++)
        {
            bool last = i == statements.Count - 1;
            byte token = last && final ? (byte)0xFD : doneToken;
            try
            {
                Execute(statements[i], sql.Substring(statements[i].StartOffset, statements[i].FragmentLength), parameters, output, token, last && final ? (ushort)0 : TokenWriter.DoneMore);
            }
            catch (Exception e) when (e is SqliteException or NotSupportedException or FormatException or InvalidCastException or OverflowException)
            {
                // The first failing statement ends the whole batch and every SQLite error takes
                // number 50000, while SQL Server gives each error its own number and carries on
                // after many statement-level errors.
                Error(output, e is SqliteException ? 50000 : 245, e.Message, final ? (byte)0xFD : doneToken);
                return false;
            }
        }
        if (statements.Count == 0) output.Done(token: final ? (byte)0xFD : doneToken, final ? (ushort)0 : TokenWriter.DoneMore, 0, 0);
        return true;
    }

    void Execute(TSqlStatement statement, string text, Dictionary<string, object> parameters, TokenWriter output, byte doneToken, ushort more)
    {
        switch (statement)
        {
            case SelectStatement when text.Contains("sys.dm_exec_connections"):
                // Any SELECT naming sys.dm_exec_connections is answered from its session_id alone,
                // with one text column holding that session's last statement, rather than by
                // evaluating the query as SQL Server would.
                int spid = int.Parse(Regex.Match(text, @"session_id\s*=\s*(\d+)").Groups[1].Value);
                var rows = All.TryGetValue(spid, out var other) ? new List<object[]> { new object[] { other.LastStatement } } : new List<object[]>();
                WriteResult(output, new[] { "text" }, new[] { SqlType.Parse("nvarchar(max)") }, rows);
                output.Done(doneToken, (ushort)(more | TokenWriter.DoneCount), 0xC1, rows.Count);
                return;
            case SelectStatement or InsertStatement or UpdateStatement or DeleteStatement:
                ExecuteQuery(statement, text, parameters, output, doneToken, more);
                return;
            case DeclareVariableStatement declare:
                foreach (var d in declare.Declarations)
                {
                    string type = string.Concat(Enumerable.Range(d.DataType.FirstTokenIndex, d.DataType.LastTokenIndex - d.DataType.FirstTokenIndex + 1).Select(i => d.ScriptTokenStream[i].Text));
                    _variables[d.VariableName.Value] = (type, d.Value == null ? null : Typed(type, Evaluate(d.Value, parameters)));
                    parameters[d.VariableName.Value] = _variables[d.VariableName.Value].Value;
                }
                break;
            case SetVariableStatement set:
                string name = set.Variable.Name;
                string variableType = VariableType(name);
                object value = Typed(variableType, Evaluate(set.Expression, parameters));
                _variables[name] = (variableType, value);
                parameters[name] = value;
                break;
            case ExecuteStatement exec when exec.ExecuteSpecification.ExecutableEntity is ExecutableProcedureReference proc
                                            && proc.ProcedureReference.ProcedureReference?.Name.BaseIdentifier.Value.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) == true:
                var inner = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                // Each value takes the type that the declarations give its parameter, as SQL Server converts it.
                var declared = Regex.Matches((string)Evaluate(proc.Parameters[1].ParameterValue, parameters) ?? "", @"(@\w+)\s+(\w+(?:\s*\([^)]*\))?)")
                    .ToDictionary(m => m.Groups[1].Value, m => m.Groups[2].Value, StringComparer.OrdinalIgnoreCase);
                foreach (var p in proc.Parameters.Skip(2))
                    inner[p.Variable.Name] = Typed(declared.GetValueOrDefault(p.Variable.Name), Evaluate(p.ParameterValue, parameters));
                string innerSql = (string)Evaluate(proc.Parameters[0].ParameterValue, parameters);
                if (!Run(innerSql, inner, output, 0xFF, false)) throw new NotSupportedException("sp_executesql failed.");
                break;
            default:
                // Statements of any other kind, and SET options other than these four, are
                // accepted and do nothing, where SQL Server would carry them out.
                var option = Regex.Match(text.ToLowerInvariant(), @"^set\s+(statistics\s+io|statistics\s+time|statistics\s+xml|showplan_xml)\s+(on|off)");
                if (option.Success)
                {
                    bool on = option.Groups[2].Value == "on";
                    switch (Regex.Replace(option.Groups[1].Value, @"\s+", " "))
                    {
                        case "statistics io": _statisticsIO = on; break;
                        case "statistics time": _statisticsTime = on; break;
                        case "statistics xml": _statisticsXml = on; break;
                        case "showplan_xml": _showplanXml = on; break;
                    }
                }
                break;
        }
        output.Done(doneToken, more, 0, 0);
    }

    /// <summary>A value given to a declared variable or parameter, converted to its type as SQL Server does.</summary>
    static object Typed(string type, object value) =>
        type == null || type.StartsWith("sql_variant", StringComparison.OrdinalIgnoreCase) ? value : Database.Convert(type, value, null);

    /// <summary>The value of an expression, worked out by SQLite with the batch's variables.</summary>
    object Evaluate(ScalarExpression e, Dictionary<string, object> parameters)
    {
        var translator = new Translator(this);
        using var cmd = Command("SELECT " + translator.Translate(e));
        Bind(cmd, translator, parameters);
        object v = cmd.ExecuteScalar();
        return v is DBNull ? null : v;
    }

    public void Bind(SqliteCommand cmd, Translator translator, Dictionary<string, object> parameters)
    {
        foreach (string name in translator.Variables)
        {
            object value = parameters.TryGetValue(name, out var p) ? p : _variables.TryGetValue(name, out var v) ? v.Value : null;
            cmd.Parameters.AddWithValue(name, value ?? DBNull.Value);
        }
    }

    void ExecuteQuery(TSqlStatement statement, string text, Dictionary<string, object> parameters, TokenWriter output, byte doneToken, ushort more)
    {
        var translator = new Translator(this);
        string sql = translator.Translate(statement);
        // Only statistics and plans need SQLite's plan and the table sizes.
        Plan plan = _statisticsIO || _statisticsXml || _showplanXml ? new Plan(this, text, statement, sql, translator, parameters) : null;
        if (_showplanXml)
        {
            WritePlan(output, plan.ToXml(null), doneToken, more);
            return;
        }
        var watch = Stopwatch.StartNew();
        using var cmd = Command(sql);
        Bind(cmd, translator, parameters);
        var rows = new List<object[]>();
        string[] names;
        SqlType[] types;
        int affected;
        using (var reader = cmd.ExecuteReader())
        {
            names = Enumerable.Range(0, reader.FieldCount).Select(reader.GetName).ToArray();
            while (reader.Read())
            {
                var row = new object[reader.FieldCount];
                reader.GetValues(row);
                rows.Add(row);
            }
            affected = reader.RecordsAffected;
            types = ColumnTypes(statement, sql, translator, rows, names.Length);
        }
        watch.Stop();
        ushort command = statement switch { InsertStatement => 0xC3, UpdateStatement => 0xC5, DeleteStatement => 0xC4, _ => 0xC1 };
        if (names.Length > 0) WriteResult(output, names, types, rows);
        if (_statisticsIO)
            foreach (var read in plan.TableReads())
                output.Message(false, 3615, 1, 0, $"Table '{read.Table}'. Scan count {read.Scans}, logical reads {read.Reads}, physical reads 0, read-ahead reads 0, lob logical reads 0, lob physical reads 0, lob read-ahead reads 0.");
        if (_statisticsTime)
            output.Message(false, 3613, 1, 0, $" SQL Server Execution Times:\n   CPU time = 0 ms,  elapsed time = {watch.ElapsedMilliseconds} ms.");
        output.Done(doneToken, (ushort)((_statisticsXml ? TokenWriter.DoneMore : more) | TokenWriter.DoneCount), command, names.Length > 0 ? rows.Count : Math.Max(affected, 0));
        if (_statisticsXml) WritePlan(output, plan.ToXml(names.Length > 0 ? rows.Count : affected), doneToken, more);
    }

    /// <summary>A showplan document as its one-row, one-column result.</summary>
    static void WritePlan(TokenWriter output, string xml, byte doneToken, ushort more)
    {
        WriteResult(output, new[] { "Microsoft SQL Server 2005 XML Showplan" }, new[] { SqlType.Parse("nvarchar(max)") }, new List<object[]> { new object[] { xml } });
        output.Done(doneToken, (ushort)(more | TokenWriter.DoneCount), 0xC1, 1);
    }

    /// <summary>Each result column's SQL Server type: from the expression that computes it, else from
    /// the column it reads, else from its values.</summary>
    SqlType[] ColumnTypes(TSqlStatement statement, string sql, Translator translator, List<object[]> rows, int count)
    {
        var elements = (statement as SelectStatement)?.QueryExpression is QuerySpecification q ? q.SelectElements : null;
        var types = new SqlType[count];
        SQLitePCL.raw.sqlite3_prepare_v2(_db.Handle, sql, out var stmt);
        using (stmt)
            for (int i = 0; i < count; i++)
            {
                string inferred = elements != null && elements.Count == count && elements[i] is SelectScalarExpression se ? translator.InferType(se.Expression) : null;
                string declared = stmt.IsInvalid ? null : SQLitePCL.raw.sqlite3_column_decltype(stmt, i).utf8_to_string();
                types[i] = inferred != null ? SqlType.Parse(inferred)
                         : !string.IsNullOrEmpty(declared) ? SqlType.Parse(declared)
                         : SqlType.OfValue(rows.Select(r => r[i]).FirstOrDefault(v => v is not DBNull));
            }
        return types;
    }

    static void WriteResult(TokenWriter output, string[] names, SqlType[] types, List<object[]> rows)
    {
        var w = output.W;
        w.Write((byte)0x81);
        w.Write((ushort)names.Length);
        for (int i = 0; i < names.Length; i++)
        {
            w.Write(0);
            w.Write((ushort)0x0009);
            types[i].WriteTypeInfo(w);
            output.BVarChar(names[i]);
        }
        foreach (var row in rows)
        {
            w.Write((byte)0xD1);
            for (int i = 0; i < names.Length; i++) types[i].WriteValue(w, row[i]);
        }
    }

    public SqliteCommand PlanCommand(string sql) => Command(sql);
}
