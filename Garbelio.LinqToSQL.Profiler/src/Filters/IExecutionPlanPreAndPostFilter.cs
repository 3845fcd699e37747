namespace Garbelio.LinqToSQL.Profiler.Filters
{
    /// <summary>
    /// Supports filtering before and after an execution plan has been obtained
    /// </summary>
    public interface IExecutionPlanPreAndPostFilter
    {

        /// <summary>
        /// Determines whether a query passes the filter before the execution plan has been obtained,
        /// to avoid having to retrieve execution plans for all executed queries.
        /// </summary>
        /// <param name="query">Query information to use when evaluating whether a query should be included</param>
        /// <returns>True if the query meets all criteria to be included</returns>
        bool IsValidBeforePlan(QueryInformation query);

        /// <summary>
        /// Determines whether a query passes the filter after the execution plan has been obtained
        /// </summary>
        /// <param name="query">Query information to use when evaluating whether a query should be included</param>
        /// <returns>True if the query meets all criteria to be included</returns>
        bool IsValidAfterPlan(QueryInformation query);

    }
}
