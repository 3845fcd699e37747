/*
 * Runs LINQ to SQL queries through the AdventureWorks context with profiling begun on it, then
 * reads the frames written to a fresh folder through Frames and checks their elements. The tests
 * cover what a frame records, plans saved beside a frame, filters and the FilteredOut event, the
 * serializing hooks and custom data, LogError on a failing writer, how ending or disposing stops
 * profiling, and posting frames to an HTTP collector.
 */
using System;
using System.IO;
using System.Linq;
using Garbelio.LinqToSQL.Profiler;
using Garbelio.LinqToSQL.Profiler.Filters;
using JalroZa;
using Xunit;
using ExecutionPlanMode = Garbelio.LinqToSQL.Profiler.ExecutionPlanMode;
using QueryProfiler = Garbelio.LinqToSQL.Profiler.QueryProfiler;

public class ProfilingTests
{
    /// <summary>
    /// Issues exactly two queries, one on Employee by Id and one on Contact by last-name prefix.
    /// ProfileWith and the filter counts rely on this pair, and the frame test looks for RunQueries
    /// in the recorded stack trace.
    /// </summary>
    internal static void RunQueries(AdventureWorks db)
    {
        db.Employees.Where(e => e.Id == 10).SingleOrDefault();
        db.Contacts.Where(c => c.LastName.StartsWith("S")).ToList();
    }

    [Fact]
    public void EachQueryBecomesAFrameWithItsSqlParametersStatisticsAndSession()
    {
        string folder = Frames.NewFolder();
        using (var db = new AdventureWorks())
        {
            QueryProfiler profiler = db.BeginProfiling(folder);
            // Calling BeginProfiling again while profiling is active is expected to return the
            // same profiler, not a second one.
            Assert.Same(profiler, db.BeginProfiling(folder));
            Assert.Equal(1, db.ExecuteQuery<int>("SELECT 1").Single());
            RunQueries(db);
            db.EndProfiling();
        }

        var frames = Frames.ReadAll(folder);
        // Three frames are expected: SELECT 1 from ExecuteQuery, then the two queries of
        // RunQueries, in that order.
        Assert.Equal(3, frames.Length);
        Assert.Equal("SELECT 1", frames[0].Text("SQLQuery"));
        var first = frames[1];
        Assert.Contains("FROM [HumanResources].[Employee] AS [t0]", first.Text("SQLQuery"));
        // The @p0 parameter of the Id filter is expected in the XmlCDataSection element as a LINQ
        // to SQL log line.
        Assert.StartsWith("-- @p0: Input Int", first.Text("XmlCDataSection"));
        Assert.StartsWith("Context: SqlProvider(Sql2008)", first.Text("Provider"));
        Assert.Contains("RunQueries", first.Text("StackTrace"));
        Assert.Equal("Employee", ((System.Xml.XmlElement)first.GetElementsByTagName("TableRead")[0]).GetAttribute("TableName"));
        Assert.True(long.Parse(first.Text("TotalReads")) > 0);
        Assert.NotNull(first.Text("CompileTime"));
        Assert.NotNull(first.Text("ExecutionTime"));
        Assert.True(int.Parse(first.Text("SessionID")) > 0);
        Assert.StartsWith("Microsoft SQL Server", first.Text("DBServerVersion"));
        Assert.Contains("[Person].[Contact]", frames[2].Text("SQLQuery"));
    }

    [Theory]
    [InlineData(ExecutionPlanMode.Estimated)]
    [InlineData(ExecutionPlanMode.Actual)]
    public void PlansLandBesideTheFrameWithTheExecutedStatement(ExecutionPlanMode mode)
    {
        string folder = Frames.NewFolder();
        using (var db = new AdventureWorks())
        {
            db.BeginProfiling(folder, null, mode);
            db.Contacts.Where(c => c.LastName.StartsWith("S")).ToList();
        }

        // No EndProfiling call is made, so disposing the context must write the only frame; its
        // plan is read from the same path with .sqlplan added.
        string file = Assert.Single(Frames.Files(folder));
        var frame = Frames.Read(file);
        Assert.Equal(mode.ToString(), frame.Text("ExecutionPlanMode"));
        Assert.Contains("[Person].[Contact]", frame.Text("ActualStatement"));
        string plan = File.ReadAllText(file + ".sqlplan");
        Assert.Contains("http://schemas.microsoft.com/sqlserver/2004/07/showplan", plan);
        Assert.Contains("PhysicalOp=\"Clustered Index Scan\"", plan);
    }

    [Fact]
    public void FiltersDecideWhichFramesAreWritten()
    {
        // Each line gives how many of RunQueries' two queries are expected as files under that
        // filter and plan mode.
        Assert.Equal(1, ProfileWith(new Garbelio.LinqToSQL.Profiler.Filters.TableScanFilter(), ExecutionPlanMode.Estimated));
        Assert.Equal(2, ProfileWith(new Garbelio.LinqToSQL.Profiler.Filters.NullFilter(), ExecutionPlanMode.None));
        Assert.Equal(0, ProfileWith(new Garbelio.LinqToSQL.Profiler.Filters.ProfilerFilterDisabled(), ExecutionPlanMode.None));
        Assert.Equal(1, ProfileWith(new JalroZa.Filters.TableFilter("Contact"), ExecutionPlanMode.None));
        Assert.Equal(1, ProfileWith(new JalroZa.Filters.TableScanFilter(), ExecutionPlanMode.Actual));
        Assert.Equal(0, ProfileWith(new Garbelio.LinqToSQL.Profiler.Filters.TableScanFilter(1000), ExecutionPlanMode.Actual));
        using (var db = new AdventureWorks())
            Assert.Throws<JalroZa.Filters.FilterRequiresExecutionPlanException>(() => db.BeginProfiling(Frames.NewFolder(), new Garbelio.LinqToSQL.Profiler.Filters.TableScanFilter()));
    }

    private static int ProfileWith(JalroZa.Filters.ProfilerFilter filter, ExecutionPlanMode mode)
    {
        string folder = Frames.NewFolder();
        int filteredOut = 0;
        using (var db = new AdventureWorks())
        {
            db.BeginProfiling(folder, filter, mode).FilteredOut += q => filteredOut++;
            RunQueries(db);
        }
        // Every query must end either as a file or in FilteredOut, so files plus filtered-out
        // queries must equal RunQueries' two queries.
        Assert.Equal(2, Frames.Files(folder).Length + filteredOut);
        return Frames.Files(folder).Length;
    }

    [Fact]
    public void EventsCanCancelFramesAndCustomDataLandsInThem()
    {
        string folder = Frames.NewFolder();
        int after = 0;
        using (var db = new AdventureWorks())
        {
            QueryProfiler profiler = db.BeginProfiling(folder);
            // Cancelling the Employee query leaves three frames: Contact from RunQueries and the
            // two Count queries, and AfterSerializing is expected to fire once for each of these.
            profiler.BeforeSerializing += (QueryInformation q, out bool cancel) => cancel = q.SQLQuery.Value.Contains("Employee");
            profiler.AfterSerializing += q => after++;
            profiler.ProfilerSessionCustomData = "session";
            RunQueries(db);
            profiler.AddCustomProfilerData("custom", true);
            profiler.AddCustomProfilerData("once");
            db.Contacts.Count();
            db.Contacts.Count();
        }

        Assert.Equal(3, after);
        var frames = Frames.ReadAll(folder);
        Assert.Equal(3, frames.Length);
        // Expected custom data: the Contact frame has only the session text, the first Count frame
        // has session, custom and once joined by CRLF, and the second Count frame has only custom.
        Assert.Equal("session", frames[0].Text("CustomData"));
        Assert.Equal("session\r\ncustom\r\nonce", frames[1].Text("CustomData"));
        Assert.Equal("custom", frames[2].Text("CustomData"));
    }

    [Fact]
    public void LogErrorCarriesTheWriterFailure()
    {
        LogErrorEventArgs error = null;
        using (var db = new AdventureWorks())
        {
            // GetTempFileName creates a file, and that file's path is given as the frame folder,
            // so writing the frame fails and LogError is expected with source Writer.
            db.BeginProfiling(Path.GetTempFileName()).LogError += (s, e) => error = (LogErrorEventArgs)e;
            db.Employees.Count();
        }
        Assert.Equal("Writer", error.Source);
        // Sets JalroZa.QueryInfoSerializer's private static _logFailures back to 0 by reflection,
        // so that the failure from this test is not counted in later ones; the assembly runs its
        // tests one at a time (see L2SLogTests).
        typeof(QueryInformation).Assembly.GetType("JalroZa.QueryInfoSerializer").GetField("_logFailures", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic).SetValue(null, 0);
    }

    [Fact]
    public void EndingOrDisposingStopsProfilingAndWritesTheLastFrame()
    {
        string folder = Frames.NewFolder();
        var db = new AdventureWorks();
        QueryProfiler profiler = db.BeginProfiling(folder);
        Assert.Same(profiler, db.GetActiveProfiler());
        db.Employees.Count();
        // EndProfiling is expected to write the pending frame and detach the profiler, so the
        // following Count leaves no file.
        profiler.EndProfiling();
        Assert.Null(db.GetActiveProfiler());
        db.Employees.Count();
        Assert.Single(Frames.Files(folder));

        db.BeginProfiling(folder);
        db.Employees.Count();
        // Disposing the context is expected to write the frame and end profiling, after which
        // BeginProfiling on it throws ObjectDisposedException.
        db.Dispose();
        Assert.Equal(2, Frames.Files(folder).Length);
        Assert.Throws<ObjectDisposedException>(() => db.BeginProfiling(folder));

        db = new AdventureWorks();
        db.BeginProfiling(folder);
        db.Employees.Count();
        // Disposing only the connection is also expected to write the frame and detach the
        // profiler.
        db.Connection.Dispose();
        Assert.Equal(3, Frames.Files(folder).Length);
        Assert.Null(db.GetActiveProfiler());
    }

    [Fact]
    public void FramesArePostedAsynchronouslyToACollector()
    {
        // COLLECTOR_FOLDER names the folder where the local collector stores posted frames, and
        // the file count taken before the query marks which file is new.
        string collected = Environment.GetEnvironmentVariable("COLLECTOR_FOLDER");
        int before = Frames.Files(collected).Length;
        using (var db = new AdventureWorks())
        {
            db.BeginProfiling("http://127.0.0.1:8123/", null, ExecutionPlanMode.None, true);
            db.Employees.Where(e => e.Id == 10).SingleOrDefault();
        }

        // Frames are posted asynchronously, so the test polls up to 100 times at 100 ms, about 10
        // seconds, for a new file.
        for (int i = 0; i < 100 && Frames.Files(collected).Length == before; i++)
            System.Threading.Thread.Sleep(100);
        var frame = Frames.Read(Frames.Files(collected).Skip(before).Single());
        Assert.Contains("FROM [HumanResources].[Employee] AS [t0]", frame.Text("SQLQuery"));
    }
}
