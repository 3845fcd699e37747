/*
 * Tests how QueryInformation collects statistics, timings and custom data line by line, derives
 * kilobytes from page reads, leaves unset values null, and builds a sp_executesql statement from
 * its SQL and its recorded parameter lines.
 */
using JalroZa;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class QueryInformationTests
{
    [Fact]
    public void StatisticsTimingsAndCustomDataAccumulateLineByLine()
    {
        var q = new QueryInformation();
        q.AddSQLIOStatistics("a");
        q.AddSQLIOStatistics("b");
        // The empty timing line is dropped, so the result is "t" with no leading line break.
        q.AddSQLTimings("");
        q.AddSQLTimings("t");
        q.AddCustomData("x");
        q.AddCustomData("y");
        q.TotalReads = 125;

        Assert.Equal("a\r\nb", q.SQLIOStatistics.Value);
        Assert.Equal("t", q.SQLTimings.Value);
        Assert.Equal("x\r\ny", q.CustomData.Value);
        // Kilobytes are eight per page: 125 reads × 8 = 1000.
        Assert.Equal(1000, q.TotalReadsKilobytes);
        // Values never set stay null rather than becoming zero or empty.
        Assert.Null(q.TotalLOBReadsKilobytes);
        Assert.Null(q.TableReads);
        Assert.Null(q.InfoMessages);
    }

    [Fact]
    public void GetParameterizedQueryUsesTheFramesParameters()
    {
        var q = new QueryInformation();
        q.SQLQuery.Value = "SELECT 1 WHERE 1 = @p0";
        q.QueryParams.Add(q.GetCData("-- @p0: Input Int (Size = -1; Prec = 0; Scale = 0) [1]"));

        Assert.Equal("exec sp_executesql N'SELECT 1 WHERE 1 = @p0', N'@p0 Int', @p0 = 1;", q.GetParameterizedQuery());
    }
}
