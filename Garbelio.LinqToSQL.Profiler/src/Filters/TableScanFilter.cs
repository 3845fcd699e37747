using System;

namespace Garbelio.LinqToSQL.Profiler.Filters
{
    /// <summary>
    /// Filters queries whose execution plan contains a table, clustered index or remote scan
    /// </summary>
    [UsesExecutionPlanData()]
    public class TableScanFilter : ProfilerFilter, IExecutionPlanPreAndPostFilter
    {
        /// <summary>
        /// Creates a new instance of the <see cref="TableScanFilter"/> class that
        /// includes any query performing a scan.
        /// </summary>
        public TableScanFilter()
        {
        }

        /// <summary>
        /// Creates a new instance of the <see cref="TableScanFilter"/> class that
        /// filters based on the total number of page reads.
        /// </summary>
        /// <param name="minTotalPageReads">The minimum number of reads required to include a query</param>
        public TableScanFilter(int minTotalPageReads)
        {
            // Only a query whose TotalReads reaches this value passes; a query with equal reads is
            // included.
            PageReads = minTotalPageReads;
            PageReadsUsed = true;
        }

        /// <summary>
        /// Creates a new instance of the <see cref="TableScanFilter"/> class that
        /// filters based on the estimated number of rows scanned.
        /// </summary>
        /// <param name="minScanRows">The minimum number of rows to qualify as a table scan</param>
        /// <param name="useRowScans">Indicates whether the estimated rows scanned should be used to filter</param>
        public TableScanFilter(int minScanRows, bool useRowScans)
        {
            // When useRowScans is false, neither threshold is set, so the filter includes any
            // query whose plan contains a scan, as the parameterless constructor does.
            if (useRowScans)
            {
                ScanRows = minScanRows;
                ScanRowsUsed = true;
            }
        }

        /// <summary>
        /// Gets the number of page reads needed to include the query in the result
        /// </summary>
        public int PageReads
        {
            get; private set;
        }

        /// <summary>
        /// Gets a value indicating whether the number of page reads should be used to filter.
        /// </summary>
        public bool PageReadsUsed
        {
            get; private set;
        }

        /// <summary>
        /// Gets the number of estimated rows scanned need to include the query in the result
        /// </summary>
        public int ScanRows
        {
            get; private set;
        }

        /// <summary>
        /// Gets a value indicating whether the estimated number of rows scanned should be used to filter.
        /// </summary>
        public bool ScanRowsUsed
        {
            get; private set;
        }

        /// <summary>
        /// Determines whether a query passes the filter
        /// </summary>
        /// <param name="query">Query information to use when evaluating whether a query should be included</param>
        /// <returns>True if the query meets all criteria to be included</returns>
        public override bool IsValid(QueryInformation query)
        {
            // The pre-plan check runs first, so a query rejected on page reads never reaches the
            // XPath evaluation against its execution plan.
            return IsValidBeforePlan(query) && IsValidAfterPlan(query);
        }


        /// <summary>
        /// Determines whether a query passes the filter before the execution plan has been obtained,
        /// to avoid having to retrieve execution plans for all executed queries.
        /// </summary>
        /// <param name="query">Query information to use when evaluating whether a query should be included</param>
        /// <returns>True if the query meets all criteria to be included</returns>
        public bool IsValidBeforePlan(QueryInformation query)
        {
            // With page reads in use, a query without a TotalReads value is rejected rather than
            // included.
            if (PageReadsUsed)
            {
                if (query.TotalReads.HasValue)
                    return query.TotalReads.Value >= PageReads;
                else
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Determines whether a query passes the filter after the execution plan has been obtained
        /// </summary>
        /// <param name="query">Query information to use when evaluating whether a query should be included</param>
        /// <returns>True if the query meets all criteria to be included</returns>
        public bool IsValidAfterPlan(QueryInformation query)
        {

            // The row threshold is appended as a second predicate on the same scan nodes, so a
            // scan only counts when its own EstimateRows reaches ScanRows; with ScanRows 1000 the
            // suffix reads [@EstimateRows >= 1000].
            string xpath = "//*[@PhysicalOp='Clustered Index Scan' or @PhysicalOp='Table Scan' or @PhysicalOp='Remote Scan']"
                    +  (ScanRowsUsed ? "[@EstimateRows >= " + ScanRows.ToString() + "]" : string.Empty);

            // ExecutionPlan is dereferenced without a check, so this method must only be called
            // once the plan has been obtained.
            return query.ExecutionPlan.SelectNodes(xpath).Count > 0;
        }

    }
}
