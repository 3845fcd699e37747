// Stand-in for SQL Server (see Program.cs): a statement's execution plan and page reads, worked
// out from SQLite's EXPLAIN QUERY PLAN for the statement and the sizes of the tables it reads.
using System.Globalization;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

class Plan
{
    static readonly XNamespace Ns = "http://schemas.microsoft.com/sqlserver/2004/07/showplan";

    /// <summary>One table access: the operator, the table, its estimated rows and page reads.</summary>
    record Access(string PhysicalOp, string Schema, string Table, string Index, double EstimateRows, long Reads, string[] MissingIndexColumns);

    readonly string _text, _type;
    readonly List<Access> _accesses = new();

    public Plan(Session session, string text, TSqlStatement statement, string sql, Translator translator, Dictionary<string, object> parameters)
    {
        _text = text;
        _type = statement switch { InsertStatement => "INSERT", UpdateStatement => "UPDATE", DeleteStatement => "DELETE", _ => "SELECT" };
        var details = new List<string>();
        using (var cmd = session.PlanCommand("EXPLAIN QUERY PLAN " + sql))
        {
            session.Bind(cmd, translator, parameters);
            using var reader = cmd.ExecuteReader();
            while (reader.Read()) details.Add(reader.GetString(3));
        }
        foreach (string detail in details)
        {
            var m = Regex.Match(detail, @"^(SCAN|SEARCH) (\S+)(?: AS (\S+))?(?: USING (.*))?$");
            if (!m.Success) continue;
            string name = m.Groups[2].Value.Substring(m.Groups[2].Value.LastIndexOf('.') + 1);
            if (!translator.Tables.TryGetValue(m.Groups[3].Success ? m.Groups[3].Value : name, out var table) && !translator.Tables.TryGetValue(name, out table))
                continue;
            var info = TableInfo.Get(session, table.Schema, table.Table);
            string how = m.Groups[4].Value;
            string[] columns = Regex.Matches(how, @"\((.*)\)").Select(x => x.Groups[1].Value).SelectMany(c => Regex.Matches(c, @"(\w+)[=<>]").Select(x => x.Groups[1].Value)).Distinct().ToArray();
            bool automatic = how.Contains("AUTOMATIC");
            if (m.Groups[1].Value == "SCAN" || automatic)
            {
                string op = how.Contains("COVERING INDEX") && !automatic ? "Index Scan" : info.HasPrimaryKey ? "Clustered Index Scan" : "Table Scan";
                // Scan reads are the table's whole estimated page count, worked out from row
                // sizes, not the pages actually touched as SQL Server counts them.
                _accesses.Add(new Access(op, table.Schema, table.Table, info.HasPrimaryKey ? "PK_" + table.Table : null, info.Rows, Math.Max(1, info.Pages), automatic ? columns : null));
            }
            else
            {
                bool primary = how.Contains("PRIMARY KEY") || how.Contains("sqlite_autoindex_" + table.Table + "_1");
                // Seek estimates are 1 row for a primary-key equality match and a third of the
                // table otherwise, where SQL Server derives them from column statistics.
                double rows = primary && how.Contains("=") && !how.Contains(">") && !how.Contains("<") ? 1 : Math.Max(1, info.Rows / 3.0);
                var index = Regex.Match(how, @"INDEX (\w+)");
                // Each seek is charged one or two page reads however many rows it returns, unlike
                // SQL Server, which counts each page it reads.
                _accesses.Add(new Access(primary ? "Clustered Index Seek" : "Index Seek", table.Schema, table.Table, primary ? "PK_" + table.Table : index.Groups[1].Value, rows, info.Pages > 1 ? 2 : 1, null));
            }
        }
    }

    /// <summary>The STATISTICS IO lines: per table its scans and page reads.</summary>
    public IEnumerable<(string Table, int Scans, long Reads)> TableReads() =>
        _accesses.GroupBy(a => a.Table).Select(g => (g.Key, g.Count(), g.Sum(a => a.Reads)));

    /// <summary>The showplan document; actual plans carry the rows that the statement returned.</summary>
    public string ToXml(int? actualRows)
    {
        var inv = CultureInfo.InvariantCulture;
        XElement root = null;
        foreach (var a in Enumerable.Reverse(_accesses))
        {
            // Every operator gets NodeId 0; SQL Server numbers each node of a plan separately.
            var op = new XElement(Ns + "RelOp",
                new XAttribute("NodeId", 0), new XAttribute("PhysicalOp", a.PhysicalOp), new XAttribute("LogicalOp", a.PhysicalOp),
                new XAttribute("EstimateRows", a.EstimateRows.ToString(inv)), new XAttribute("EstimateIO", (a.Reads * 0.003125).ToString(inv)),
                new XElement(Ns + (a.PhysicalOp.Contains("Seek") ? "IndexSeek" : a.PhysicalOp == "Table Scan" ? "TableScan" : "IndexScan"),
                    new XElement(Ns + "Object", new XAttribute("Database", "[AdventureWorks]"), new XAttribute("Schema", $"[{a.Schema}]"), new XAttribute("Table", $"[{a.Table}]"),
                        a.Index != null ? new XAttribute("Index", $"[{a.Index}]") : null)));
            // Several accesses are always joined as nested loops; SQL Server may also choose hash
            // or merge joins.
            root = root == null ? op : new XElement(Ns + "RelOp", new XAttribute("NodeId", 0), new XAttribute("PhysicalOp", "Nested Loops"), new XAttribute("LogicalOp", "Inner Join"),
                new XAttribute("EstimateRows", a.EstimateRows.ToString(inv)), new XElement(Ns + "NestedLoops", op, root));
        }
        if (root != null && actualRows != null)
            root.AddFirst(new XElement(Ns + "RunTimeInformation", new XElement(Ns + "RunTimeCountersPerThread", new XAttribute("Thread", 0), new XAttribute("ActualRows", actualRows), new XAttribute("ActualExecutions", 1))));
        var missing = _accesses.Where(a => a.MissingIndexColumns is { Length: > 0 }).Select(a =>
            new XElement(Ns + "MissingIndexGroup", new XAttribute("Impact", 50),
                new XElement(Ns + "MissingIndex", new XAttribute("Database", "[AdventureWorks]"), new XAttribute("Schema", $"[{a.Schema}]"), new XAttribute("Table", $"[{a.Table}]"),
                    new XElement(Ns + "ColumnGroup", new XAttribute("Usage", "EQUALITY"), a.MissingIndexColumns.Select(c => new XElement(Ns + "Column", new XAttribute("Name", $"[{c}]"))))))).ToList();
        var plan = new XElement(Ns + "QueryPlan", new XAttribute("CachedPlanSize", 8), missing.Count > 0 ? new XElement(Ns + "MissingIndexes", missing) : null, root);
        var doc = new XElement(Ns + "ShowPlanXML", new XAttribute("Version", "1.1"), new XAttribute("Build", Session.ProductVersion),
            new XElement(Ns + "BatchSequence", new XElement(Ns + "Batch", new XElement(Ns + "Statements",
                new XElement(Ns + "StmtSimple", new XAttribute("StatementText", _text), new XAttribute("StatementId", 1), new XAttribute("StatementCompId", 1),
                    new XAttribute("StatementType", _type), new XAttribute("StatementEstRows", (_accesses.FirstOrDefault()?.EstimateRows ?? 1).ToString(inv)), plan)))));
        return doc.ToString(SaveOptions.DisableFormatting);
    }

    /// <summary>A table's row count, its size in 8 KB pages, and whether it has a primary key.</summary>
    record TableInfo(long Rows, long Pages, bool HasPrimaryKey)
    {
        public static TableInfo Get(Session session, string schema, string table)
        {
            long rows;
            using (var cmd = session.PlanCommand($"SELECT count(*) FROM \"{schema}\".\"{table}\"")) rows = (long)cmd.ExecuteScalar();
            int rowBytes = 7;
            bool pk = false;
            using (var cmd = session.PlanCommand($"SELECT type, pk FROM pragma_table_info('{table}', '{schema}')"))
            using (var reader = cmd.ExecuteReader())
                while (reader.Read())
                {
                    var t = SqlType.Parse(reader.GetString(0));
                    pk |= reader.GetInt64(1) > 0;
                    rowBytes += t.Name switch
                    {
                        "nvarchar" or "nchar" => t.Length < 0 ? 200 : Math.Min(t.Length, 50) * 2,
                        "varbinary" => 200,
                        "uniqueidentifier" => 16,
                        "tinyint" or "bit" => 1,
                        "smallint" => 2,
                        "decimal" => 9,
                        "int" => 4,
                        _ => 8,
                    };
                }
            return new TableInfo(rows, (rows * rowBytes + 8059) / 8060, pk);
        }
    }
}
