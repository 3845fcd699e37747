namespace JalroZa.Filters
{
    /// <summary>
    /// Interface for filters that are evaluated in two steps: before and after the execution plan is available.
    /// </summary>
    public interface IExecutionPlanPreAndPostFilter
    {
        /// <summary>
        /// PrePlanPostPlanFilter rejects execution-plan filters in this pre-plan role.
        /// </summary>
        bool IsValidBeforePlan(QueryInformation query);

        bool IsValidAfterPlan(QueryInformation query);
    }
}
