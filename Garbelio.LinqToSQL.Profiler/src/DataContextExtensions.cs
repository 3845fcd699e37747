using System.Data.Linq;
using System.Reflection;

namespace Garbelio.LinqToSQL.Profiler
{
    internal static class DataContextExtensions
    {
        private static readonly FieldInfo _disposedField = typeof(DataContext).GetField("disposed", BindingFlags.Instance | BindingFlags.NonPublic);

        /// <summary>
        /// True once the context is disposed; DataContext keeps this in a private field only.
        /// </summary>
        internal static bool IsDisposed(this DataContext dc)
        {
            return (bool)_disposedField.GetValue(dc);
        }
    }
}
