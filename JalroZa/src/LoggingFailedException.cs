/*
 * Internal exception whose only constructor supplies the fixed message "Logging failed."
 */
using System;

namespace JalroZa
{
    internal class LoggingFailedException : Exception
    {

        internal LoggingFailedException() : base("Logging failed.") { }
    }
}
