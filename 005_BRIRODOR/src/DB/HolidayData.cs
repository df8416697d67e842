/*
 * Holds a date and two flags, each written as an XML attribute when serialized.
 */
using System;
using System.Xml.Serialization;

namespace BRIRODOR.DB
{
    public class HolidayData
    {
        [XmlAttribute]
        public DateTime Date { get; set; }

        [XmlAttribute]
        public bool IsH { get; set; }

        [XmlAttribute]
        public bool IsW { get; set; }
    }
}
