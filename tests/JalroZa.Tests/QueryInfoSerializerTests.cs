/*
 * Tests QueryInfoSerializer.Serialize, which writes each QueryInformation as a gzip XML frame
 * under folder/yyyyMMdd/HH/mm, named from the start time and entry ID, with the execution plan
 * held out of the frame and written beside it as a .sqlplan file. The third argument sends the
 * write to a pool thread and the fourth compresses it. Repeated write failures raise LogError with
 * source "Writer" until a static counter stops the logging.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using JalroZa;
using Xunit;

public class QueryInfoSerializerTests
{
    [Fact]
    public void WritesAGzipXmlFrameAtTheDatedPathWithThePlanBesideIt()
    {
        string folder = Frames.NewFolder();
        var q = new QueryInformation();
        q.SQLQuery.Value = "SELECT 1";
        q.ExecutionPlan = q.ImportNode(FilterTests.Plan("<RelOp PhysicalOp='Table Scan' />"));
        // The directory and file name come from the query's start time in UTC, not local time.
        DateTime utc = q.QueryContext.StartDateTime.ToUniversalTime();

        QueryInfoSerializer.Serialize(q, folder, false, true);

        string file = Assert.Single(Frames.Files(folder));
        Assert.Equal(Path.Combine(folder, utc.ToString("yyyyMMdd"), utc.ToString("HH"), utc.ToString("mm")), Path.GetDirectoryName(file));
        // The name is "frame_", the time to the millisecond, then the first eight characters of
        // the entry ID.
        Assert.StartsWith("frame_" + utc.ToString("HHmmss_fff") + "_" + q.EntryID.ToString().Substring(0, 8), Path.GetFileName(file));
        var frame = Frames.Read(file);
        Assert.Equal("SELECT 1", frame.Text("SQLQuery"));
        Assert.Null(frame.Text("ExecutionPlan"));
        Assert.Contains("Table Scan", File.ReadAllText(file + ".sqlplan"));

        // Written on a pool thread, still compressed as the caller asked.
        string asyncFolder = Frames.NewFolder();
        var later = new QueryInformation();
        later.SQLQuery.Value = "SELECT 2";
        QueryInfoSerializer.Serialize(later, asyncFolder, true, true);
        string text = null;
        // Polls for up to 100 × 100 ms, ten seconds, ignoring errors from a file that is missing
        // or still being written.
        for (int i = 0; i < 100 && text == null; i++)
        {
            System.Threading.Thread.Sleep(100);
            try { text = Frames.Read(Frames.Files(asyncFolder).Single()).Text("SQLQuery"); } catch { }
        }
        Assert.Equal("SELECT 2", text);
    }

    [Fact]
    public void LoggingStopsAfterRepeatedFailures()
    {
        // _logFailures is a static counter, so the test reaches it by reflection to reset it for
        // later tests.
        FieldInfo failures = typeof(QueryInformation).Assembly.GetType("JalroZa.QueryInfoSerializer").GetField("_logFailures", BindingFlags.Static | BindingFlags.NonPublic);
        // GetTempFileName creates a file, so writing frames beneath that path as a folder fails
        // every time.
        string notAFolder = Path.GetTempFileName();
        int errors = 0;
        try
        {
            for (int i = 0; i < 11; i++)
            {
                var q = new QueryInformation();
                q.LogError += (s, e) => { errors++; Assert.Equal("Writer", ((LogErrorEventArgs)e).Source); };
                QueryInfoSerializer.Serialize(q, notAFolder, false, true);
            }
            // Eleven failed writes give ten errors: after the tenth failure, logging stops.
            Assert.Equal(10, errors);
        }
        finally
        {
            failures.SetValue(null, 0);
        }
    }
}
