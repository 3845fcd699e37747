/*
 * Tests StackTrace.TrimStackTrace, which cuts off the frames from the given namespaces by starting
 * at the first two consecutive frames outside them, drops blank lines and rejoins with \r\n.
 */
using Xunit;

public class StackTraceTests
{
    [Fact]
    public void TrimStartsAtTheFirstTwoFramesOutsideTheRemovedNamespacesAndKeepsTheRest()
    {
        // Only App.Data.Load and App.Program.Main form the first kept pair, despite the blank line
        // between the removed frames and them.
        string trace = "  at JalroZa.StackTrace.RetrieveStackTrace ()\n  at SD.LLBLGen.Pro.Adapter.Fetch ()\n\n  at App.Data.Load ()\n  at App.Program.Main ()\n  at System.Threading.Start ()";

        string trimmed = JalroZa.StackTrace.TrimStackTrace(trace, "JalroZa", "SD.LLBLGen.Pro");

        Assert.Equal("  at App.Data.Load ()\r\n  at App.Program.Main ()\r\n  at System.Threading.Start ()", trimmed);
    }

    [Fact]
    public void TrimReturnsTheInputWhenNoTwoFramesInARowAreKept()
    {
        // No two kept frames are adjacent, so the input comes back unchanged, \n line endings
        // included.
        string trace = "  at JalroZa.A ()\n  at App.B ()\n  at JalroZa.C ()";

        Assert.Equal(trace, JalroZa.StackTrace.TrimStackTrace(trace, "JalroZa"));
    }
}
