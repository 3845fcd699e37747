/*
 * Holds per-table page I/O counters, each marked so that XmlSerializer writes it as an attribute
 * of the element instead of a child element.
 */
using System;
using System.Linq;
using System.Xml.Serialization;

namespace JalroZa
{
    /// <summary>
    /// Class containing page I/O from each individual table referenced in a query.
    /// </summary>
    public class TableRead
    {
        /// <summary>
        /// TableFilter compares this name with its own after lower-casing both, so the casing
        /// stored here does not affect matching.
        /// </summary>
        [XmlAttribute]
        public string TableName { get; set; }
        [XmlAttribute]
        public int ScanCount { get; set; }
        [XmlAttribute]
        public Int64 LogicalReads { get; set; }
        [XmlAttribute]
        public Int64 PhysicalReads { get; set; }
        [XmlAttribute]
        public Int64 ReadAheads { get; set; }
        [XmlAttribute]
        public Int64 LogicalLOBReads { get; set; }
        [XmlAttribute]
        public Int64 PhysicalLOBReads { get; set; }
        [XmlAttribute]
        public Int64 ReadAheadsLOB { get; set; }
    }
}
