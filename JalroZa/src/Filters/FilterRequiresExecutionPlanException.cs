using System;
using System.Linq;

namespace JalroZa.Filters
{
    /// <summary>
    /// Class representing exceptions resulting from profile session filter setup conflicts.
    /// </summary>
    public class FilterRequiresExecutionPlanException : Exception
    {
        /// <summary>
        /// The constructors are internal, so only this assembly raises it, but callers can still
        /// catch the public type.
        /// </summary>
        internal FilterRequiresExecutionPlanException() : base("The filter for this profiler session requires execution plans to be enabled.") { }
        internal FilterRequiresExecutionPlanException(string message) : base(message) { }
    }
}
