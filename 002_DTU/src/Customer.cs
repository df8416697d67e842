/*
 * Describes one party's name, postal address and contact details, each written as an XML
 * attribute; ParcelBase holds two of these as its From and To elements. The house number is
 * optional and appears in the XML only when set.
 */
namespace DTU
{
	using System.Xml.Serialization;


    public class Customer
    {
        [XmlAttribute]
        public string Name { get; set; }

        [XmlAttribute]
        public string Address { get; set; }

        [XmlAttribute]
        public string StreetName { get; set; }

        [XmlIgnore]
        public int? HouseNumber { get; set; }

        /// <summary>
        /// XmlSerializer checks XmlHouseNumberSpecified first and skips this attribute when
        /// HouseNumber is null, so the throwing .Value getter is not reached.
        /// </summary>
        [XmlAttribute("HouseNumber")]
        public int XmlHouseNumber { get { return (this.HouseNumber.Value); } set { this.HouseNumber = (value); } }

        public bool XmlHouseNumberSpecified { get { return this.HouseNumber.HasValue; } }

        [XmlAttribute]
        public string HouseNumberInfo { get; set; }

        [XmlAttribute]
        public string ZipCode { get; set; }

        [XmlAttribute]
        public string City { get; set; }

        [XmlAttribute]
        public string CtrCode { get; set; }

        [XmlAttribute]
        public string ContactName { get; set; }

        [XmlAttribute]
        public string ContactPhone { get; set; }

        [XmlAttribute]
        public string MobilePhone { get; set; }

        [XmlAttribute]
        public string EmailAddress { get; set; }
    }
}
