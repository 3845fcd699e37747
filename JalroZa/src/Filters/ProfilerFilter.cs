using System;
using System.Linq;
using System.Reflection;
using System.Xml;

namespace JalroZa.Filters
{
    /// <summary>
    /// Attribute marking a `ProfilerFilter` class as needing the availability of the execution plan to return its results.
    /// <seealso cref="JalroZa.Filters.ProfilerFilter"/>
    /// </summary>
    public class UsesExecutionPlanDataAttribute : Attribute
    {
        /// <summary>
        /// Marker that PrePlanPostPlanFilter looks up by reflection. With the default attribute
        /// usage it is inherited, so subclasses of a marked filter count as plan filters too.
        /// </summary>
        public UsesExecutionPlanDataAttribute()
            : base() { }
    }

    /// <summary>
    /// Abstract base class for querying filters.
    /// </summary>
    public abstract class ProfilerFilter
    {
        /// <summary>
        /// Returns a bool value indicating whether the provided query is valid, i.e. if the query information contained
        /// in the provided object is to be considered a match when applying the current query to a set of query.
        /// </summary>
        /// <param name="query">The query information to check for a match.</param>
        /// <returns><see langword="true" /> if the query is valid, otherwise <see langword="false" />.</returns>
        public abstract bool IsValid(QueryInformation query);
    }

    /// <summary>
    /// Class that contains logic for filtering by the number of page reads a query performs.
    /// </summary>
    public class PageReadFilter : ProfilerFilter
    {
        public PageReadFilter(int minPageReads)
        {
            this.PageReads = minPageReads;
        }

        /// <summary>
        /// Gets the page reads value.
        /// </summary>
        /// <value>
        /// The page reads.
        /// </value>
        public int PageReads { get; private set; }

        /// <summary>
        /// Inclusive threshold. A query without page-read data never matches.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.TotalReads != null)
                return query.TotalReads.Value >= this.PageReads;
            return false;
        }
    }

    /// <summary>
    /// Class used for filtering on execution time.
    /// </summary>
    public class ExecutionTimeFilter : ProfilerFilter
    {
        public ExecutionTimeFilter(int minExecutionTime)
        {
            this.ExecutionTime = minExecutionTime;
        }

        /// <summary>
        /// Gets the execution time.
        /// </summary>
        /// <value>
        /// The execution time.
        /// </value>
        public int ExecutionTime { get; private set; }

        /// <summary>
        /// Inclusive threshold in ExecutionTime's own units. A missing time never matches.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.ExecutionTime != null)
                return query.ExecutionTime.Value >= this.ExecutionTime;
            return false;
        }
    }

    /// <summary>
    /// Class for filtering based on both a minimum execution time and a minimum page read count.
    /// </summary>
    public class ExecutionTimeAndPageReadsFilter : ProfilerFilter
    {
        public ExecutionTimeAndPageReadsFilter(int minExecutionTime, int minPageReads)
        {
            this.ExecutionTime = minExecutionTime;
            this.PageReads = minPageReads;
        }

        /// <summary>
        /// Gets the page reads.
        /// </summary>
        /// <value>
        /// The page reads.
        /// </value>
        public int PageReads { get; private set; }

        /// <summary>
        /// Gets the execution time.
        /// </summary>
        /// <value>
        /// The execution time.
        /// </value>
        public int ExecutionTime { get; private set; }

        /// <summary>
        /// Both thresholds are inclusive and both values must be present. If either is missing, the
        /// query doesn't match.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.ExecutionTime != null)
            {
                if (query.ExecutionTime.Value >= this.ExecutionTime)
                {
                    if(query.TotalReads!=null)
                        return query.TotalReads.Value >= this.PageReads;
                }
            }
            return false;
        }
    }

    /// <summary>
    /// Class that filters based on whether the executed statement resulted in a specific information message from the server.
    /// </summary>
    public class InfoMessageFilter : ProfilerFilter
    {
        public InfoMessageFilter(string infoMessageContains)
        {
            this.InfoMessageContains = infoMessageContains;
        }

        /// <summary>
        /// Gets the message to be searched for.
        /// </summary>
        /// <value>
        /// The string to be searched for in the messages.
        /// </value>
        public string InfoMessageContains { get; private set; }

        /// <summary>
        /// Case-sensitive ordinal substring search over each message. A null InfoMessageContains
        /// makes Contains throw.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.InfoMessages == null)
                return false;
            foreach (var m in query.InfoMessages)
            {
                if (m.Value.Contains(this.InfoMessageContains))
                    return true;
            }
            return false;
        }
    }

    /// <summary>
    /// Class that filters on queries that were chosen as deadlock victim(s).
    /// </summary>
    public class DeadlockVictimFilter : InfoMessageFilter
    {
        /// <summary>
        /// Matches any info message that contains this exact text with this capitalization.
        /// </summary>
        public DeadlockVictimFilter() : base("Deadlock victim") { }
    }

    /// <summary>
    /// Filter class that filters based on queries that were executed against a certain table.
    /// </summary>
    public class TableFilter : ProfilerFilter
    {
        public TableFilter(string tableName)
        {
            this.TableName = tableName;
        }

        /// <summary>
        /// Gets the name of the table.
        /// </summary>
        /// <value>
        /// The name of the table.
        /// </value>
        public string TableName { get; private set; }

        /// <summary>
        /// Compares case-insensitively by lower-casing both sides. A null name on either side
        /// throws.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.TableReads == null)
                return false;
            foreach (var t in query.TableReads)
            {
                if (t.TableName.ToLower() == this.TableName.ToLower())
                    return true;
            }
            return false;
        }
    }

    /// <summary>
    /// Filter class filtering on queries with a less than specified number of page reads per second.
    /// </summary>
    public class PageReadsPerSecondFilter : ProfilerFilter
    {
        public PageReadsPerSecondFilter(int pageReadsPerSecondBelow)
        {
            this.PageReadsPerSecondBelow = pageReadsPerSecondBelow;
        }

        /// <summary>
        /// Gets the page reads to look for.
        /// </summary>
        /// <value>
        /// The page reads per second.
        /// </value>
        public int PageReadsPerSecondBelow { get; private set; }

        /// <summary>
        /// The factor 1000 treats ExecutionTime as milliseconds, so 500 reads in 250 give 2000
        /// reads per second. The division is done in double, so a zero time yields Infinity, or NaN
        /// with zero reads, and neither compares below the threshold.
        /// </summary>
        public override bool IsValid(QueryInformation query)
        {
            if (query.TotalReads != null && query.ExecutionTime != null)
                return (query.TotalReads.Value * 1000.0 / query.ExecutionTime.Value) < this.PageReadsPerSecondBelow;
            return false;
        }
    }

    /// <summary>
    /// Filter that filters based on queries that contain an execution plan with a missing index.
    /// </summary>
    [UsesExecutionPlanData]
    public class MissingIndexFilter : ProfilerFilter
    {
        public MissingIndexFilter() { }

        public override bool IsValid(QueryInformation query)
        {
            // Showplan elements live in the showplan XML namespace, so the name needs a prefix
            // registered to that namespace or nothing matches.
            string xpath = "//sqlplan:MissingIndex";
            if (query.ExecutionPlan != null)
            {
                // ExecutionPlan must be a node inside a document. An XmlDocument itself has a null
                // OwnerDocument.
                XmlDocument doc = query.ExecutionPlan.OwnerDocument;
                XmlNamespaceManager nsManager = new XmlNamespaceManager(doc.NameTable);
                nsManager.AddNamespace("sqlplan", "http://schemas.microsoft.com/sqlserver/2004/07/showplan");
                if (query.ExecutionPlan.SelectNodes(xpath, nsManager).Count > 0)
                    return true;
            }
            return false;
        }
    }

    /// <summary>
    /// Filter that applies one filter before the execution plan is available and another one after it.
    /// </summary>
    [UsesExecutionPlanData]
    public class PrePlanPostPlanFilter : ProfilerFilter, IExecutionPlanPreAndPostFilter
    {
        private ProfilerFilter _prePlanFilter;
        private ProfilerFilter _postPlanFilter;

        public PrePlanPostPlanFilter(ProfilerFilter prePlanFilter, ProfilerFilter postPlanFilter)
        {
            // Execution plan filters are not allowed as pre-plan filters.
            foreach (var atr in prePlanFilter.GetType().GetCustomAttributes(true))
            {
                // GetCustomAttributes(true) also finds the marker on base classes, so derived plan
                // filters are rejected as well. Only the pre-plan filter is checked. Both filters
                // must be non-null to be evaluated.
                if (atr is UsesExecutionPlanDataAttribute)
                    throw new FilterRequiresExecutionPlanException("The pre-plan filter requires an execution plan. Execution plan filters may only be supplied as post-plan filters.");
            }

            _prePlanFilter = prePlanFilter;
            _postPlanFilter = postPlanFilter;
        }

        public override bool IsValid(QueryInformation query)
        {
            // && short-circuits, so the post-plan filter only runs after the pre-plan filter has
            // passed.
            return this.IsValidBeforePlan(query) && this.IsValidAfterPlan(query);
        }

        /// <summary>
        /// Checks the current query object against the first step of filter criteria. This tells us for a query with a
        /// specific SQL code path whether the query satisfied the filter criteria before the plan event.
        /// </summary>
        /// <param name="query">The query object to check filter criteria against.</param>
        /// <returns>Boolean `true` if query was valid, otherwise `false`.</returns>
        public bool IsValidBeforePlan(QueryInformation query)
        {
            return _prePlanFilter.IsValid(query);
        }

        /// <summary>
        /// Checks the current query object against the last step of filter criteria.
        /// This tells us for a query with a specific SQL code path whether the query satisfied the filter criteria after the plan event.
        /// </summary>
        /// <param name="query">The query object to check filter criteria against.</param>
        /// <returns>Boolean `true` if query was valid, otherwise `false`.</returns>
        public bool IsValidAfterPlan(QueryInformation query)
        {
            return _postPlanFilter.IsValid(query);
        }
    }

    /// <summary>
    /// Filter that combines two profiler filters into one.
    /// </summary>
    [UsesExecutionPlanData]
    public class MissingIndexAndPageReadsFilter : PrePlanPostPlanFilter
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="MissingIndexAndPageReadsFilter"/> class.
        /// </summary>
        /// <param name="pageReads">Minimum number of page reads to be a match.</param>
        public MissingIndexAndPageReadsFilter(int pageReads)
            : base(new PageReadFilter(pageReads), new MissingIndexFilter()) { }
    }

    /// <summary>
    /// Filter class that filters queries by checking if there is trace evidence of a table scan.
    /// </summary>
    [UsesExecutionPlanData]
    public class TableScanFilter : ProfilerFilter, IExecutionPlanPreAndPostFilter
    {
        /// <summary>
        /// Constructor filtering all queries that contain a table scan after the execution plan is available.
        /// </summary>
        public TableScanFilter() { }

        /// <summary>
        /// Constructor first filtering on queries that force a table scan, then filtering on queries with a specific number of page reads.
        /// </summary>
        /// <param name="minTotalPageReads">The min total page reads output to filter queries for.</param>
        public TableScanFilter(int minTotalPageReads)
        {
            this.PageReads = minTotalPageReads;
            this.PageReadsUsed = true;
        }

        /// <summary>
        /// Constructor filtering queries for queries forcing a table scan and checking if the query plan evaluator guesses
        /// that the query will read at least the specified number of rows.
        /// </summary>
        /// <param name="minScanRows">The minimum number of rows to scan.</param>
        /// <param name="useRowScans">A flag indicating whether we actually use this queryplan evaluation or not.</param>
        public TableScanFilter(int minScanRows, bool useRowScans)
        {
            // With useRowScans false this behaves like the parameterless constructor: any scan
            // matches.
            if (useRowScans)
            {
                this.ScanRows = minScanRows;
                this.ScanRowsUsed = true;
            }
        }

        /// <summary>
        /// Gets the total number of page reads when using the filter in the pre filtering step.
        /// </summary>
        /// <value>
        /// The total number of page reads.
        /// </value>
        public int PageReads { get; private set; }

        /// <summary>
        /// Gets or sets a values indicating whether page reads are being used in the filter.
        /// </summary>
        /// <value>
        ///   <c>true</c> if page reads are used in filtering; otherwise, <c>false</c>.
        /// </value>
        public bool PageReadsUsed { get; private set; }

        /// <summary>
        /// Gets the estimated filter and event row counts, as provided by the execution plan evaluator.
        /// </summary>
        /// <value>The number rows scanned/fetched.</value>
        public int ScanRows { get; private set; }

        /// <summary>
        /// Gets or sets a value indicating whether estimated rows from the execution plan evaluator should be used.
        /// </summary>
        /// <value>
        ///   <c>true</c> if scan rows are used in filtering; otherwise, <c>false</c>.
        /// </value>
        public bool ScanRowsUsed { get; private set; }

        /// <summary>
        /// Gets a value indicating whether the query meets the filter criteria, both before and after the plan is available.
        /// </summary>
        /// <value>
        ///   <c>true</c> if is valid; otherwise, <c>false</c>.
        /// </value>
        public override bool IsValid(QueryInformation query)
        {
            return this.IsValidBeforePlan(query) && this.IsValidAfterPlan(query);
        }

        /// <summary>
        /// Checks the current query object against the first step of filter criteria. This tells us for a query with a
        /// specific SQL code path whether the query satisfied the filter criteria before the plan event.
        /// </summary>
        /// <param name="query">The query object to check filter criteria against.</param>
        /// <returns>Boolean `true` if query was valid, otherwise `false`.</returns>
        public bool IsValidBeforePlan(QueryInformation query)
        {
            // Without a page-read threshold the pre-plan step passes every query and the plan
            // decides.
            if (PageReadsUsed)
            {
                if (query.TotalReads != null)
                    return query.TotalReads.Value >= this.PageReads;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Checks the current query object against the last step of filter criteria.
        /// This tells us for a query with a specific SQL code path whether the query satisfied the filter criteria after the plan event.
        /// </summary>
        /// <param name="query">The query object to check filter criteria against.</param>
        /// <returns>Boolean `true` if query was valid, otherwise `false`.</returns>
        public bool IsValidAfterPlan(QueryInformation query)
        {
            // No plan means no match, whatever the pre-plan step returned.
            if (query.ExecutionPlan == null)
                return false;
            // Matches any element carrying one of these physical operators. Attributes have no
            // namespace here, so no namespace manager is needed, unlike MissingIndexFilter.
            // EstimateRows is compared as a number; ScanRows 1000 gives [@EstimateRows >= 1000].
            // The format argument goes unused when ScanRowsUsed is false.
            string xpath = String.Format("//*[@PhysicalOp='Clustered Index Scan' or @PhysicalOp='Table Scan' or @PhysicalOp='Remote Scan']" +
                             (ScanRowsUsed ? "[@EstimateRows >= {0}]" : String.Empty), ScanRows);
            return query.ExecutionPlan.SelectNodes(xpath).Count > 0;
        }
    }

    /// <summary>
    /// Filter that returns true for all supplied queries.
    /// </summary>
    public class NullFilter : ProfilerFilter
    {
        public override bool IsValid(QueryInformation query)
        {
            // Matches every query. ProfilerFilterDisabled does the opposite.
            return true;
        }
    }

    /// <summary>
    /// Class representing a disabled/neutralized filter.
    /// </summary>
    public class ProfilerFilterDisabled : ProfilerFilter
    {
        public override bool IsValid(QueryInformation query)
        {
            // Never matches any query.
            return false;
        }
    }
}
