namespace Garbelio.LinqToSQL.Profiler.Filters
{
    /// <summary>
    /// Stub filter
    /// </summary>
    public class NullFilter : ProfilerFilter
    {
        /// <summary>
        /// Tests whether the query should be included
        /// </summary>
        /// <param name="query">Query to test</param>
        /// <returns>True</returns>
        override public bool IsValid(QueryInformation query)
        {
            // Having no pre-plan and post-plan split, this filter makes no use of a plan when it
            // decides to include a query.
            return true; //never filter, include all
        }
    }
}
