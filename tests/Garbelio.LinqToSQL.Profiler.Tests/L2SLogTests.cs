/*
 * Checks that L2SLog raises ReadText once for each WriteLine with the formatted line, and that it
 * writes a SqlBinary argument as 0x-prefixed uppercase hex.
 */
using System.Collections.Generic;
using System.Data.SqlTypes;
using Garbelio.LinqToSQL.Profiler;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class L2SLogTests
{
    [Fact]
    public void ReadTextGetsEachLineWithSqlBinaryArgumentsWrittenAsHex()
    {
        var lines = new List<string>();
        var log = new L2SLog();
        log.ReadText += lines.Add;

        log.WriteLine("SELECT 1");
        // The bytes 1 and 171 are expected as 0x01AB.
        log.WriteLine("-- {0}: Input {1} (Size = {2}; Prec = 0; Scale = 0) [{3}]", "@p0", "VarBinary", 2, new SqlBinary(new byte[] { 1, 171 }));

        Assert.Equal(new[] { "SELECT 1", "-- @p0: Input VarBinary (Size = 2; Prec = 0; Scale = 0) [0x01AB]" }, lines);
    }
}
