using System;
using System.Linq;
using System.Xml.Serialization;

namespace JalroZa
{
    /// <summary>
    /// Class containing context information for a single traced query.
    /// </summary>
    public class QueryContext
    {
        /// <summary>
        /// Local time, taken when the QueryInformation is created. EndDateTime stays
        /// DateTime.MinValue until it is set.
        /// </summary>
        [XmlAttribute]
        public DateTime StartDateTime { get; set; }

        [XmlAttribute]
        public DateTime EndDateTime { get; set; }

        /// <summary>
        /// Gets or sets the time from LLBLGen Pro command object creation until the command object was "torn down".
        /// This roundtrip time includes the time taken for deserializing data, call user code etc.
        /// </summary>
        [XmlAttribute]
        public int TotalRoundtripTime { get; set; }

        [XmlAttribute]
        public string MachineName { get; set; }

        [XmlAttribute]
        public string DomainName { get; set; }

        [XmlAttribute]
        public string UserName { get; set; }

        /// <summary>
        /// Without XmlAttribute, Provider, DBServerVersion and SessionID are written as child
        /// elements.
        /// </summary>
        public string Provider { get; set; }

        public string DBServerVersion { get; set; }

        public int SessionID { get; set; }
    }
}
