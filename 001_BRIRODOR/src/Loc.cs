/*
 * One language code and name pair, both stored as XML attributes; CountryRecord.Names holds a list
 * of these.
 */
using System.Xml.Serialization;

namespace BRIRODOR
{
    public class Loc
    {
        [XmlAttribute]
        public string Lng { get; set; }

        [XmlAttribute]
        public string Name { get; set; }
    }
}
