/*
 * Drives QueryProfiler against a live SQL Server database the way an LLBLGen adapter calls it:
 * ConnectionOpened after the connection opens, then BeforeExecute, running the command and
 * AfterExecute for each command, then ConnectionClosing before the connection is disposed and
 * ConnectionClosed after. The frames it writes are read back with the Frames helper and checked
 * for query text, parameters, stack trace, statistics and plans. Other cases cover filters, the
 * serializing events, custom data, and connections that are not SqlConnection.
 */
using System;
using System.Data;
using System.Data.Odbc;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Xml;
using JalroZa;
using JalroZa.Filters;
using SD.LLBLGen.Pro.ORMSupportClasses;
using Xunit;

public class QueryProfilerTests
{
    private const string Select = "SELECT [EmployeeID], [Title] FROM [HumanResources].[Employee] WHERE [EmployeeID] = @id";
    private const string Update = "UPDATE [HumanResources].[Employee] SET [VacationHours] = [VacationHours] + 1 WHERE [EmployeeID] = @id";

    /// <summary>Runs the commands the way an adapter does, around the profiler's hooks.</summary>
    private static void RunAsAdapter(QueryProfiler profiler, bool statisticsOffBeforeRun, params string[] commands)
    {
        using (var connection = new SqlConnection(StandIn.ConnectionString))
        {
            connection.Open();
            profiler.ConnectionOpened();
            foreach (string sql in commands)
            {
                var command = new SqlCommand(sql, connection);
                command.Parameters.AddWithValue("@id", 10);
                // SELECT commands go in as RetrievalQuery and others as ActionQuery; the kind
                // decides whether missing statistics are still recovered.
                if (sql.StartsWith("SELECT"))
                    profiler.BeforeExecute(new RetrievalQuery(command), null, null);
                else
                    profiler.BeforeExecute(new ActionQuery(command), null, null);
                // Switching statistics off after BeforeExecute means the run itself returns no
                // statistics messages to the profiler.
                if (statisticsOffBeforeRun)
                    new SqlCommand("set statistics io off; set statistics time off;", connection).ExecuteNonQuery();
                using (var reader = command.ExecuteReader())
                {
                    while (reader.Read()) { }
                    // The profiler must add no extra result set to the command the caller reads.
                    Assert.False(reader.NextResult());
                }
                profiler.AfterExecute();
            }
            // ConnectionClosing runs while the connection is still open, and ConnectionClosed runs
            // after it is disposed.
            profiler.ConnectionClosing();
        }
        profiler.ConnectionClosed();
    }

    private static string TableName(XmlDocument frame)
    {
        // Returns the table of the first TableRead element, or null when the frame has none.
        var read = (XmlElement)frame.GetElementsByTagName("TableRead").Cast<XmlNode>().FirstOrDefault();
        return read == null ? null : read.GetAttribute("TableName");
    }

    [Fact]
    public void RetrievalAndActionQueriesBecomeFramesWithStatistics()
    {
        string folder = Frames.NewFolder();
        // Frames.ReadAll orders the frames by their Seq attribute, so index 0 is the SELECT.
        RunAsAdapter(new QueryProfiler(folder, null, ExecutionPlanMode.None, false), false, Select, Update);

        var frames = Frames.ReadAll(folder);
        Assert.Equal(2, frames.Length);
        Assert.Equal(Select, frames[0].Text("SQLQuery"));
        // AddWithValue with an int yields Size = 0 in the traced parameter line.
        Assert.Equal("-- @id: Input Int (Size = 0; Prec = 0; Scale = 0) [10]", frames[0].Text("XmlCDataSection"));
        // The trace keeps the test helper's frame, so the caller that issued the query is
        // recorded.
        Assert.Contains("RunAsAdapter", frames[0].Text("StackTrace"));
        Assert.Equal("Employee", TableName(frames[0]));
        // The key lookup of one employee reads one page.
        Assert.Equal("1", frames[0].Text("TotalReads"));
        Assert.NotNull(frames[0].Text("ExecutionTime"));
        Assert.True(int.Parse(frames[0].Text("SessionID")) > 0);
        Assert.Equal(Update, frames[1].Text("SQLQuery"));
        Assert.Equal("Employee", TableName(frames[1]));
        Assert.Equal("1", frames[1].Text("TotalReads"));

        // A connection that the profiler opened itself is closed again after the query.
        using (var closed = new SqlConnection(StandIn.ConnectionString))
        {
            // The test never opens this connection, so ExecuteReader can only succeed because
            // BeforeExecute opened it.
            var command = new SqlCommand(Select, closed);
            command.Parameters.AddWithValue("@id", 10);
            var profiler = new QueryProfiler(folder, null, ExecutionPlanMode.None, false);
            profiler.BeforeExecute(new RetrievalQuery(command), null, null);
            command.ExecuteReader().Close();
            profiler.AfterExecute();
            Assert.Equal(ConnectionState.Closed, closed.State);
        }
    }

    [Fact]
    public void StatisticsMissingFromTheRunAreFetchedOnASideConnectionExceptForActionQueries()
    {
        string folder = Frames.NewFolder();
        RunAsAdapter(new QueryProfiler(folder, null, ExecutionPlanMode.None, false), true, Select, Update);

        var frames = Frames.ReadAll(folder);
        Assert.Equal("Employee", TableName(frames[0]));
        // With statistics off during the run, the SELECT frame still gets its table read but the
        // UPDATE frame does not.
        Assert.Null(TableName(frames[1]));
    }

    [Theory]
    [InlineData(ExecutionPlanMode.Estimated)]
    [InlineData(ExecutionPlanMode.Actual)]
    public void PlansLandBesideTheFrame(ExecutionPlanMode mode)
    {
        string folder = Frames.NewFolder();
        RunAsAdapter(new QueryProfiler(folder, null, mode, false), false, Select);

        string file = Assert.Single(Frames.Files(folder));
        Assert.Equal(mode.ToString(), Frames.Read(file).Text("ExecutionPlanMode"));
        // Both plan modes record the mode in the frame and write a plan showing the key seek.
        Assert.Contains("PhysicalOp=\"Clustered Index Seek\"", File.ReadAllText(file + ".sqlplan"));
    }

    [Fact]
    public void FilteredOutFramesAreReportedAndNotWritten()
    {
        string folder = Frames.NewFolder();
        // The query runs as a seek, so TableScanFilter rejects it and no frame is written.
        var profiler = new QueryProfiler(folder, new TableScanFilter(), ExecutionPlanMode.Estimated, false);
        int filteredOut = 0;
        profiler.FilteredOut += q => filteredOut++;
        RunAsAdapter(profiler, false, Select);

        Assert.Equal(1, filteredOut);
        Assert.Empty(Frames.Files(folder));
        // A plan filter with ExecutionPlanMode.None is refused when the profiler is built.
        Assert.Throws<FilterRequiresExecutionPlanException>(() => new QueryProfiler(folder, new MissingIndexFilter(), ExecutionPlanMode.None, false));
    }

    [Fact]
    public void EventsAndCustomDataReachTheFrames()
    {
        string folder = Frames.NewFolder();
        var profiler = new QueryProfiler(folder, null, ExecutionPlanMode.None, false);
        int after = 0;
        // Cancelling the UPDATE skips its frame, and AfterSerializing fires only for the frame
        // that is written.
        profiler.BeforeSerializing += (QueryInformation q, out bool cancel) => cancel = q.SQLQuery.Value.StartsWith("UPDATE");
        profiler.AfterSerializing += q => after++;
        profiler.AddCustomProfilerData("session", true);
        RunAsAdapter(profiler, false, Select, Update);

        Assert.Equal(1, after);
        Assert.Equal("session", Assert.Single(Frames.ReadAll(folder)).Text("CustomData"));
    }

    [Fact]
    public void OnlySqlConnectionsAreSupported()
    {
        var command = new OdbcCommand(Select, new OdbcConnection());
        // The constructor accepts the null folder; the exception comes from BeforeExecute, on the
        // ODBC command.
        Assert.Throws<NotSupportedException>(() => new QueryProfiler(null, null, ExecutionPlanMode.None, false).BeforeExecute(new RetrievalQuery(command), null, null));
    }
}
