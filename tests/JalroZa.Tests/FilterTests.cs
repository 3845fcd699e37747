/*
 * Tests the query filters on QueryInformation objects built by hand, with only the statistics,
 * messages, table reads or showplan that each filter reads. Threshold filters compare page reads
 * and execution time inclusively and reject missing values, while text filters search info
 * messages and table names. Plan filters inspect the showplan's RelOp and MissingIndexes elements,
 * or page reads alone when asked before the plan exists, and they cannot be used as pre-plan
 * filters.
 */
using System.Xml;
using JalroZa;
using JalroZa.Filters;
using Xunit;

public class FilterTests
{
    /// <summary>
    /// Wraps a fragment of RelOp or MissingIndexes markup in a ShowPlanXML root in the showplan
    /// namespace, as in a real plan; QueryInfoSerializerTests reuses it.
    /// </summary>
    internal static XmlNode Plan(string relOps)
    {
        var doc = new XmlDocument();
        doc.LoadXml("<ShowPlanXML xmlns='http://schemas.microsoft.com/sqlserver/2004/07/showplan'><QueryPlan>" + relOps + "</QueryPlan></ShowPlanXML>");
        return doc.DocumentElement;
    }

    private static QueryInformation Query(long? reads = null, int? executionTime = null, string relOps = null)
    {
        var q = new QueryInformation { TotalReads = reads, ExecutionTime = executionTime };
        if (relOps != null)
            q.ExecutionPlan = q.ImportNode(Plan(relOps));
        return q;
    }

    [Fact]
    public void ThresholdFiltersAreInclusiveAndRejectMissingStatistics()
    {
        // Thresholds are inclusive: 10 reads pass a threshold of 10 and 9 fail, and missing reads
        // fail even at threshold 0.
        Assert.True(new PageReadFilter(10).IsValid(Query(reads: 10)));
        Assert.False(new PageReadFilter(10).IsValid(Query(reads: 9)));
        Assert.False(new PageReadFilter(0).IsValid(Query()));
        Assert.True(new ExecutionTimeFilter(5).IsValid(Query(executionTime: 5)));
        Assert.False(new ExecutionTimeFilter(5).IsValid(Query()));
        Assert.True(new ExecutionTimeAndPageReadsFilter(5, 10).IsValid(Query(10, 5)));
        Assert.False(new ExecutionTimeAndPageReadsFilter(5, 10).IsValid(Query(9, 5)));
        Assert.False(new ExecutionTimeAndPageReadsFilter(5, 10).IsValid(Query(10, 4)));
        // With 500 reads and an execution time of 250, a threshold of 2001 passes and one of 2000
        // fails.
        Assert.True(new PageReadsPerSecondFilter(2001).IsValid(Query(500, 250)));
        Assert.False(new PageReadsPerSecondFilter(2000).IsValid(Query(500, 250)));
        // An execution time of zero gives a rejection, not a division error.
        Assert.False(new PageReadsPerSecondFilter(2000).IsValid(Query(500, 0)));
    }

    [Fact]
    public void MessageAndTableFiltersLookForTheirText()
    {
        var q = new QueryInformation();
        // A fresh QueryInformation has no messages or table reads, and both filters return false
        // instead of throwing.
        Assert.False(new DeadlockVictimFilter().IsValid(q));
        Assert.False(new TableFilter("Contact").IsValid(q));
        q.AddInfoMessage("Transaction was chosen as Deadlock victim.");
        q.AddTableRead(new TableRead { TableName = "CONTACT" });
        Assert.True(new DeadlockVictimFilter().IsValid(q));
        // The deadlock filter finds its text in this message, but InfoMessageFilter does not match
        // the lower-case "deadlock victim" against it.
        Assert.False(new InfoMessageFilter("deadlock victim").IsValid(q));
        // The table name is matched regardless of case: "Contact" finds the read recorded as
        // "CONTACT".
        Assert.True(new TableFilter("Contact").IsValid(q));
        Assert.False(new TableFilter("Employee").IsValid(q));
    }

    [Fact]
    public void PlanFiltersReadTheShowplan()
    {
        // The scan estimates 500 rows and the seek estimates 1, so only the scan counts for
        // TableScanFilter.
        string scan = "<RelOp PhysicalOp='Clustered Index Scan' EstimateRows='500' />";
        string seek = "<RelOp PhysicalOp='Clustered Index Seek' EstimateRows='1' />";
        string missing = "<MissingIndexes><MissingIndexGroup><MissingIndex Table='[Contact]' /></MissingIndexGroup></MissingIndexes>";

        Assert.True(new MissingIndexFilter().IsValid(Query(relOps: seek + missing)));
        Assert.False(new MissingIndexFilter().IsValid(Query(relOps: seek)));
        Assert.False(new MissingIndexFilter().IsValid(Query()));
        Assert.True(new TableScanFilter().IsValid(Query(relOps: scan)));
        Assert.False(new TableScanFilter().IsValid(Query(relOps: seek)));
        Assert.False(new TableScanFilter().IsValid(Query()));
        // At 500 the estimate meets the threshold; at 501 it fails when the flag is true, and with
        // the flag false it passes.
        Assert.True(new TableScanFilter(500, true).IsValid(Query(relOps: scan)));
        Assert.False(new TableScanFilter(501, true).IsValid(Query(relOps: scan)));
        Assert.True(new TableScanFilter(501, false).IsValid(Query(relOps: scan)));
        // Before the plan exists, the filter judges by page reads alone: 9 is below 10 and is
        // rejected, 11 is accepted.
        Assert.False(new TableScanFilter(10).IsValidBeforePlan(Query(reads: 9)));
        Assert.True(new TableScanFilter(10).IsValidBeforePlan(Query(reads: 11)));
        Assert.True(new MissingIndexAndPageReadsFilter(10).IsValid(Query(10, relOps: missing)));
        Assert.False(new MissingIndexAndPageReadsFilter(10).IsValidBeforePlan(Query(9, relOps: missing)));
    }

    [Fact]
    public void PlanFiltersAreRejectedAsPrePlanFilters()
    {
        // Filters that need the showplan cannot serve as the pre-plan half, so the constructor
        // throws.
        Assert.Throws<FilterRequiresExecutionPlanException>(() => new PrePlanPostPlanFilter(new MissingIndexFilter(), new NullFilter()));
        Assert.Throws<FilterRequiresExecutionPlanException>(() => new PrePlanPostPlanFilter(new MissingIndexAndPageReadsFilter(1), new NullFilter()));
    }
}
