namespace JalroZa
{
    /// <summary>
    /// The kind of execution plan captured for a query.
    /// </summary>
    public enum ExecutionPlanMode
    {
        /// <summary>
        /// Zero, so None is the value of an unassigned ExecutionPlanMode.
        /// </summary>
        None = 0,
        Estimated = 1,
        Actual = 2
    }
}
