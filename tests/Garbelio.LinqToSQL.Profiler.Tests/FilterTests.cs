/*
 * Checks TableScanFilter against hand-built QueryInformation objects: Query sets TotalReads and,
 * when given a physical operator, attaches a one-node showplan whose RelOp has that operator and
 * 200 estimated rows.
 */
using System.Xml;
using Garbelio.LinqToSQL.Profiler.Filters;
using JalroZa;
using Xunit;

public class FilterTests
{
    private static QueryInformation Query(long? reads, string physicalOp)
    {
        var q = new QueryInformation { TotalReads = reads };
        if (physicalOp != null)
        {
            var doc = new XmlDocument();
            doc.LoadXml("<ShowPlanXML xmlns='http://schemas.microsoft.com/sqlserver/2004/07/showplan'><RelOp PhysicalOp='" + physicalOp + "' EstimateRows='200' /></ShowPlanXML>");
            q.ExecutionPlan = q.ImportNode(doc.DocumentElement);
        }
        return q;
    }

    [Fact]
    public void TableScanFilterDecidesOnPageReadsBeforeThePlanAndOnScansAfterIt()
    {
        Assert.True(new TableScanFilter().IsValid(Query(null, "Table Scan")));
        Assert.True(new TableScanFilter().IsValid(Query(null, "Remote Scan")));
        Assert.False(new TableScanFilter().IsValid(Query(null, "Clustered Index Seek")));
        // Before the plan exists, both 4 reads and unknown reads are expected to fail a threshold
        // of 5, while 6 reads with a clustered index scan are expected to pass.
        Assert.False(new TableScanFilter(5).IsValidBeforePlan(Query(4, null)));
        Assert.False(new TableScanFilter(5).IsValidBeforePlan(Query(null, null)));
        Assert.True(new TableScanFilter(5).IsValid(Query(6, "Clustered Index Scan")));
        // With true as the second argument, the outcome follows the plan's 200 estimated rows: a
        // threshold of 200 passes and 201 fails; with false, 201 passes.
        Assert.True(new TableScanFilter(200, true).IsValid(Query(null, "Table Scan")));
        Assert.False(new TableScanFilter(201, true).IsValid(Query(null, "Table Scan")));
        Assert.True(new TableScanFilter(201, false).IsValid(Query(null, "Table Scan")));
    }
}
