using System;
using System.Linq;

namespace JalroZa
{
    /// <summary>
    /// Class containing the `LogError` event arguments.
    /// </summary>
    public class LogErrorEventArgs : EventArgs
    {
        /// <summary>
        /// Gets or sets the source string from which logging failed.
        /// </summary>
        /// <value>
        /// The source of the `LogError` event.
        /// </value>
        public string Source { get; set; }

        /// <summary>
        /// Gets or sets the error message if logging failed.
        /// </summary>
        /// <value>
        /// The error message that could be written to a log.
        /// </value>
        public string ErrorMessage { get; set; }

        /// <summary>
        /// Gets or sets the inner exception (if any) from which logging failed.
        /// </summary>
        /// <value>
        /// The inner exception of the logging failure.
        /// </value>
        public Exception InnerException { get; set; }
    }
}
