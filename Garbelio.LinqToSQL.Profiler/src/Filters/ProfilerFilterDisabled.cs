using System.Linq;

namespace Garbelio.LinqToSQL.Profiler.Filters
{
    /// <summary>
    /// Dummy filter that disables the logging.
    /// </summary>
    /// <remarks>
    /// This filter is used if the filter named in the settings could not be created.
    /// Using this filter prevents the logger from writing any log entries.</remarks>
    public class ProfilerFilterDisabled : ProfilerFilter
    {
        /// <summary>
        /// Determines whether an item should be accepted by a filter
        /// </summary>
        /// <param name="query">The query information</param>
        /// <returns>False</returns>
        /// <remarks>Returns false to prevent all entries from being reported.</remarks>
        public override bool IsValid(QueryInformation query)
        {
            // Returning false for every query means nothing is written to the log while profiling
            // otherwise runs as normal.
            return false;
        }


    }
}
