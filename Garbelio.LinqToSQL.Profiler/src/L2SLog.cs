/*
 * Hands each line written through WriteLine(string) to ReadText subscribers before the base
 * writer, and turns SqlBinary format arguments into hex text before formatting.
 */
using System;
using System.Data.SqlTypes;
using System.Linq;
using System.Text;
using System.IO;

namespace Garbelio.LinqToSQL.Profiler
{
    internal class L2SLog : TextWriter
    {
        internal delegate void ReadTextDelegate(String text);
        internal event ReadTextDelegate ReadText;

        public override Encoding Encoding
        {
            get
            {
                return Encoding.UTF8;
            }
        }

        public override void WriteLine(string value)
        {
            // ReadText is null while nothing is subscribed.
            if (ReadText != null)
            {
                ReadText(value);
            }
            base.WriteLine(value);
        }

        public override void WriteLine(string format, params object[] arg)
        {
            SqlBinary binary;
            int i = 0;

            foreach (object o in arg)
            {
                // The exact type check matches boxed SqlBinary values only.
                if (o != null && o.GetType() == typeof(SqlBinary))
                {
                    binary = (SqlBinary)o;
                    // Each byte becomes two uppercase hex digits, so bytes 0A and FF give
                    // "0x0AFF"; the caller's array is changed in place.
                    arg[i] = "0x" + String.Join(String.Empty, binary.Value.Select(b => b.ToString("X2")).ToArray());
                }
                i++;
            }
            
            base.WriteLine(format, arg);
        }
    }
}
