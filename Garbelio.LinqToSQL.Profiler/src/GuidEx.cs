using System;
using System.Linq;

namespace Garbelio.LinqToSQL.Profiler
{
    /// <summary>
    /// Creates Guids whose values rise with time, so trace ids sort in the order they were made.
    /// </summary>
    internal static class GuidEx
    {
        internal static Guid NewSeqGuid()
        {
            // The time takes the leading fields, which Guid comparisons weigh first; the rest
            // stays random.
            long ticks = DateTime.UtcNow.Ticks;
            byte[] random = Guid.NewGuid().ToByteArray();
            return new Guid((int)(ticks >> 32), (short)(ticks >> 16), (short)ticks, random.Skip(8).ToArray());
        }
    }
}
