using System.Collections.Generic;

/// <summary>
/// Holds the sequence counters of the traced queries.
/// </summary>
internal class QuerySequences
{
    /// <summary>
    /// No initializer, so both dictionaries stay null until something assigns them.
    /// </summary>
    internal static Dictionary<string, int> Seq;
    internal static Dictionary<string, int> StartSeq;
}
