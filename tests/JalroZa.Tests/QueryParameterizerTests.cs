/*
 * Tests QueryParameterizer.ParameterizeQuery, which turns a query and its traced parameter lines
 * ("-- @name: Input Type (Size; Prec; Scale) [value]") into runnable SQL. With the flag false it
 * declares and sets each parameter before the query; with it true it wraps the query in
 * sp_executesql, unless the query starts with exec. Parameters used in the query but not traced
 * become sql_variant, are left unset, or are passed as null.
 */
using System.Linq;
using System.Text.RegularExpressions;
using JalroZa;
using Xunit;

public class QueryParameterizerTests
{
    private const string Query = "SELECT [t0].[Name] FROM [Person].[Contact] AS [t0] WHERE [t0].[Id] = @p0 AND ([t0].[Name] = @p1 OR [t0].[Title] = @p1)";

    [Fact]
    public void AdhocFormatDeclaresAndSetsTypedParametersAndDeclaresUntypedOnesAsVariant()
    {
        string sql = QueryParameterizer.ParameterizeQuery(Query, new[] { "-- @p0: Input Int (Size = -1; Prec = 0; Scale = 0) [10]" }, false);

        Assert.Contains("declare @p0 Int;", sql);
        Assert.Contains("set @p0 = 10;", sql);
        // @p1 is declared exactly once, though the query uses it twice.
        Assert.Single(Regex.Matches(sql, "declare @p1 sql_variant;").Cast<Match>());
        Assert.DoesNotContain("set @p1", sql);
        Assert.Contains(Query, sql);
    }

    [Fact]
    public void SpExecuteFormatQuotesTheQueryAndPassesUntypedParametersAsNull()
    {
        string sql = QueryParameterizer.ParameterizeQuery("SELECT 'x' FROM [T] WHERE [A] = @p0 AND [B] = @p1 OR [C] = @p1",
            new[] { "-- @p0: Input NVarChar (Size = 4000; Prec = 0; Scale = 0) [O'Neil]" }, true);

        // Single quotes are doubled both in the query text and in the value, the NVarChar size
        // becomes (4000), and the value gets an N prefix.
        Assert.Equal("exec sp_executesql N'SELECT ''x'' FROM [T] WHERE [A] = @p0 AND [B] = @p1 OR [C] = @p1', N'@p0 NVarChar(4000), @p1 sql_variant', @p0 = N'O''Neil', @p1 = null;", sql);
    }

    [Fact]
    public void SpExecuteFormatWithoutParametersHasAnEmptyDeclarationList()
    {
        Assert.Equal("exec sp_executesql N'SELECT 1', N'';", QueryParameterizer.ParameterizeQuery("SELECT 1", new string[0], true));
    }

    [Fact]
    public void QueriesThatStartWithExecKeepTheInlineFormat()
    {
        // A query that starts with exec keeps the declare/set form even when sp_executesql is
        // asked for.
        string sql = QueryParameterizer.ParameterizeQuery("exec dbo.Proc @p0", new[] { "-- @p0: Input Int (Size = 0; Prec = 0; Scale = 0) [1]" }, true);

        Assert.DoesNotContain("sp_executesql", sql);
        Assert.Contains("set @p0 = 1;", sql);
    }

    [Theory]
    [InlineData("Text", "declare @p0 varchar(max);", "set @p0 = 'abc';")]
    [InlineData("NText", "declare @p0 nvarchar(max);", "set @p0 = N'abc';")]
    [InlineData("Image", "declare @p0 varbinary(max);", "set @p0 = 'abc';")]
    [InlineData("Decimal", "declare @p0 decimal(18,2);", "set @p0 = abc;")]
    [InlineData("Variant", "declare @p0 sql_variant;", "set @p0 = abc;")]
    [InlineData("DateTime2", "declare @p0 DateTime2;", "set @p0 = 'abc';")]
    public void TracedTypesAreDeclaredAndSetAsTheirVariableTypes(string type, string declaration, string assignment)
    {
        // Prec 18 and Scale 2 yield decimal(18,2); the other types ignore them.
        string sql = QueryParameterizer.ParameterizeQuery("select @p0", new[] { "-- @p0: Input " + type + " (Size = 0; Prec = 18; Scale = 2) [abc]" }, false);

        Assert.Contains(declaration, sql);
        Assert.Contains(assignment, sql);
    }

    [Theory]
    [InlineData("True", "@p0 = 1")]
    [InlineData("no", "@p0 = 0")]
    [InlineData("Null", "@p0 = Null")]
    [InlineData("2", "@p0 = 2")]
    public void BitWordsBecomeNumbersAndNullStaysNull(string value, string expected)
    {
        // Bit words become 1 or 0, Null stays Null, and other values such as 2 pass through
        // unchanged.
        string sql = QueryParameterizer.ParameterizeQuery("select @p0", new[] { "-- @p0: Input Bit (Size = 0; Prec = 0; Scale = 0) [" + value + "]" }, true);

        Assert.EndsWith(expected + ";", sql);
    }
}
