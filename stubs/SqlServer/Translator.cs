// Stand-in for SQL Server (see Program.cs): turns a parsed T-SQL statement into SQLite's dialect,
// and works out the SQL Server type of the statement's result columns.
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

class Translator : TSqlFragmentVisitor
{
    static readonly string[] RenamedFunctions = { "DATEPART", "DATEADD", "DATEDIFF", "SERVERPROPERTY" };

    readonly List<TSqlFragment> _specials = new();
    readonly Session _session;
    IList<TSqlParserToken> _tokens;
    public readonly HashSet<string> Variables = new(StringComparer.OrdinalIgnoreCase);
    /// <summary>alias or table name, to the table (schema, name) that it names.</summary>
    public readonly Dictionary<string, (string Schema, string Table)> Tables = new(StringComparer.OrdinalIgnoreCase);
    readonly List<QueryDerivedTable> _derived = new();

    public Translator(Session session) { _session = session; }

    public string Translate(TSqlFragment fragment)
    {
        _tokens = fragment.ScriptTokenStream;
        fragment.Accept(this);
        for (int i = fragment.FirstTokenIndex; i <= fragment.LastTokenIndex; i++)
            if (_tokens[i].TokenType == TSqlTokenType.Variable) Variables.Add(_tokens[i].Text);
        return Emit(fragment.FirstTokenIndex, fragment.LastTokenIndex, null).Trim();
    }

    public override void Visit(BinaryExpression node) { if (node.BinaryExpressionType == BinaryExpressionType.Add) _specials.Add(node); }
    public override void Visit(FunctionCall node) { if (RenamedFunctions.Contains(node.FunctionName.Value.ToUpperInvariant())) _specials.Add(node); }
    public override void Visit(ConvertCall node) { _specials.Add(node); }
    public override void Visit(CastCall node) { _specials.Add(node); }
    public override void Visit(GlobalVariableExpression node) { _specials.Add(node); }
    public override void Visit(QueryDerivedTable node) { _derived.Add(node); }

    public override void Visit(NamedTableReference node)
    {
        var name = (node.SchemaObject.SchemaIdentifier?.Value ?? "dbo", node.SchemaObject.BaseIdentifier.Value);
        Tables[node.SchemaObject.BaseIdentifier.Value] = name;
        if (node.Alias != null) Tables[node.Alias.Value] = name;
    }

    string Emit(TSqlFragment f) => Emit(f.FirstTokenIndex, f.LastTokenIndex, null);

    string Emit(int from, int to, TSqlFragment exclude)
    {
        var sb = new StringBuilder();
        for (int i = from; i <= to; i++)
        {
            TSqlFragment special = null;
            foreach (var s in _specials)
                if (s.FirstTokenIndex == i && s.LastTokenIndex <= to && s != exclude && (special == null || s.LastTokenIndex > special.LastTokenIndex))
                    special = s;
            if (special != null)
            {
                sb.Append(' ').Append(Rewrite(special)).Append(' ');
                i = special.LastTokenIndex;
            }
            else sb.Append(TokenText(_tokens[i]));
        }
        return sb.ToString();
    }

    static string TokenText(TSqlParserToken t)
    {
        switch (t.TokenType)
        {
            case TSqlTokenType.QuotedIdentifier:
                string name = t.Text.StartsWith("[") ? t.Text.Substring(1, t.Text.Length - 2).Replace("]]", "]") : t.Text.Substring(1, t.Text.Length - 2).Replace("\"\"", "\"");
                return "\"" + name.Replace("\"", "\"\"") + "\"";
            case TSqlTokenType.UnicodeStringLiteral:
                return t.Text.Substring(1);
            default:
                return t.Text;
        }
    }

    string Rewrite(TSqlFragment f)
    {
        switch (f)
        {
            case BinaryExpression b:
                return "tsql_add(" + Emit(b.FirstExpression) + ", " + Emit(b.SecondExpression) + ")";
            case ConvertCall c:
                return "tsql_convert('" + TypeText(c.DataType) + "', " + Emit(c.Parameter) + (c.Style != null ? ", " + Emit(c.Style) : "") + ")";
            case CastCall c:
                return "tsql_convert('" + TypeText(c.DataType) + "', " + Emit(c.Parameter) + ")";
            // Only @@SPID and @@VERSION are known here, and any other global variable throws
            // NotSupportedException, where SQL Server also answers others such as @@ROWCOUNT.
            case GlobalVariableExpression g:
                return g.Name.ToUpperInvariant() switch
                {
                    "@@SPID" => _session.Spid.ToString(),
                    "@@VERSION" => "'" + Session.Version + "'",
                    _ => throw new NotSupportedException(g.Name),
                };
            case FunctionCall fc:
                var args = fc.Parameters.Select(Emit).ToList();
                string name = fc.FunctionName.Value.ToUpperInvariant();
                if (name is "DATEPART" or "DATEADD" or "DATEDIFF")
                {
                    string part = fc.Parameters[0] is ColumnReferenceExpression cr ? cr.MultiPartIdentifier.Identifiers.Last().Value : args[0].Trim('\'', ' ');
                    args[0] = "'" + part.ToLowerInvariant() + "'";
                }
                // SERVERPROPERTY answers only 'ProductVersion' and gives NULL for every other
                // property, where SQL Server also returns values such as 'Edition'.
                return name switch
                {
                    "SERVERPROPERTY" => args[0].Trim().Equals("'ProductVersion'", StringComparison.OrdinalIgnoreCase) ? "'" + Session.ProductVersion + "'" : "NULL",
                    _ => "tsql_" + name.ToLowerInvariant() + "(" + string.Join(", ", args) + ")",
                };
        }
        return Emit(f.FirstTokenIndex, f.LastTokenIndex, f);
    }

    string TypeText(DataTypeReference t) => string.Concat(Enumerable.Range(t.FirstTokenIndex, t.LastTokenIndex - t.FirstTokenIndex + 1).Select(i => _tokens[i].Text));

    /// <summary>The SQL Server type of a computed result column, or null where the schema tells.</summary>
    public string InferType(ScalarExpression e)
    {
        switch (e)
        {
            case ConvertCall c: return TypeText(c.DataType);
            case CastCall c: return TypeText(c.DataType);
            case ParenthesisExpression p: return InferType(p.Expression);
            case UnaryExpression u: return InferType(u.Expression);
            case IntegerLiteral: return "int";
            case RealLiteral: return "float";
            // Precision is fixed at 18, where SQL Server sizes it from the digits, as numeric(2,1)
            // for 1.5.
            case NumericLiteral n: return "decimal(18," + Math.Max(0, n.Value.Length - n.Value.IndexOf('.') - 1) + ")";
            // Every string literal is typed nvarchar(4000), where SQL Server types 'abc' as
            // varchar(3) and N'abc' as nvarchar(3).
            case StringLiteral: return "nvarchar(4000)";
            case SearchedCaseExpression sc: return InferType(sc.WhenClauses[0].ThenExpression) ?? InferType(sc.ElseExpression);
            case SimpleCaseExpression sc: return InferType(sc.WhenClauses[0].ThenExpression) ?? InferType(sc.ElseExpression);
            case ScalarSubquery sq when sq.QueryExpression is QuerySpecification qs && qs.SelectElements[0] is SelectScalarExpression se: return InferType(se.Expression);
            case GlobalVariableExpression g: return g.Name.Equals("@@SPID", StringComparison.OrdinalIgnoreCase) ? "smallint" : "nvarchar(4000)";
            case VariableReference v: return _session.VariableType(v.Name);
            case BinaryExpression b:
                string l = InferType(b.FirstExpression), r = InferType(b.SecondExpression);
                return l != null && l.Contains("char") || r != null && r.Contains("char") ? "nvarchar(4000)" : l ?? r;
            case ColumnReferenceExpression cr when cr.MultiPartIdentifier?.Count == 2:
                var derived = _derived.FirstOrDefault(d => d.Alias?.Value.Equals(cr.MultiPartIdentifier[0].Value, StringComparison.OrdinalIgnoreCase) == true);
                if (derived?.QueryExpression is QuerySpecification inner)
                    foreach (var el in inner.SelectElements.OfType<SelectScalarExpression>())
                    {
                        string name = el.ColumnName?.Value ?? (el.Expression as ColumnReferenceExpression)?.MultiPartIdentifier.Identifiers.Last().Value;
                        if (name != null && name.Equals(cr.MultiPartIdentifier[1].Value, StringComparison.OrdinalIgnoreCase))
                            return InferType(el.Expression);
                    }
                return Tables.TryGetValue(cr.MultiPartIdentifier[0].Value, out var table) ? _session.ColumnType(table.Schema, table.Table, cr.MultiPartIdentifier[1].Value) : null;
            case FunctionCall fc:
                switch (fc.FunctionName.Value.ToUpperInvariant())
                {
                    // ROW_NUMBER is given int here, though SQL Server returns bigint, and DATEADD
                    // is fixed to datetime, though SQL Server keeps the type of its date argument.
                    case "COUNT": case "DATEPART": case "DATEDIFF": case "ROW_NUMBER": return "int";
                    case "DATEADD": return "datetime";
                    case "SERVERPROPERTY": return "nvarchar(128)";
                    // COALESCE takes the type of its first argument here, where SQL Server takes
                    // the argument type of highest precedence.
                    case "SUM": case "MIN": case "MAX": case "AVG": case "ABS": case "ROUND": case "COALESCE":
                        return fc.Parameters.Count > 0 ? InferType(fc.Parameters[0]) : null;
                    case "UPPER": case "LOWER": case "LTRIM": case "RTRIM": return "nvarchar(4000)";
                }
                return null;
        }
        return null;
    }
}
