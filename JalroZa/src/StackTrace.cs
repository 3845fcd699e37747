using System;
using System.Linq;

namespace JalroZa
{
    /// <summary>
    /// Internal class used for creating and preprocessing call stack information.
    /// </summary>
    internal class StackTrace
    {
        /// <summary>
        /// Creates a string containing the current call stack.
        /// </summary>
        /// <returns>String of all stack frames in the current thread.</returns>
        internal static string RetrieveStackTrace()
        {
            // Skips no frames and includes file and line information where symbols allow it.
            var st = new System.Diagnostics.StackTrace(0, true);
            string stackTrace = st.ToString();

            // Remove our LLBLGen Profiler calls from the stack trace
            stackTrace = TrimStackTrace(stackTrace, "JalroZa", "SD.LLBLGen.Pro");

            return stackTrace;
        }

        /// <summary>
        /// Trims the provided stack trace so that all stack frames from the specified <param>namespacesToRemove</param> are removed.
        /// </summary>
        /// <param name="stackTrace">The string that contains the stack trace to be trimmed.</param>
        /// <param name="namespacesToRemove">The list of namespaces that shouldn't be found in the trimmed stack.</param>
        /// <returns>A trimmed string, only containing application code.</returns>
        internal static string TrimStackTrace(string stackTrace, params string[] namespacesToRemove)
        {
            // Empty lines are dropped before the scan, so they never count as frames.
            string[] splitted = stackTrace.Split(new string[] { "\r\n", "\r", "\n" }, StringSplitOptions.RemoveEmptyEntries);
            bool previousLineRemoved = true;
            for (int i = 0; i < splitted.Length; i++)
            {
                bool lineRemoved = false;
                foreach (var ns in namespacesToRemove)
                {
                    // A frame is removed when its trimmed text starts with "at " followed by one
                    // of the namespace prefixes.
                    if (splitted[i].Trim().StartsWith("at " + ns))
                    {
                        lineRemoved = true;
                        break;
                    }
                }
                // Output starts at the first pair of consecutive lines that both lie outside the
                // removed namespaces. If there is no such pair, the input comes back unchanged.
                if (!lineRemoved && !previousLineRemoved)
                {
                    stackTrace = String.Join("\r\n", splitted, i - 1, splitted.Length - i + 1);
                    break;
                }
                previousLineRemoved = lineRemoved;

            }
            return stackTrace;
        }
    }
}
