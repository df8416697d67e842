/*
 * Asks for a collection at the sender's address on a given date, carrying the address and contact
 * fields directly rather than through Customer; DTU.PickupRequests holds a list of them.
 */
namespace DTU
{
	using System.Xml.Serialization;

	using System;

	public class PickupRequest
    {
        /// <summary>
        /// Unlike ParcelBase.SenderID this is not nullable, so it is always written, as 0 when not
        /// set.
        /// </summary>
        [XmlAttribute]
        public int SenderID { get; set; }

        [XmlAttribute]
        public DateTime PickupDate { get; set; }

        [XmlAttribute]
        public string Name { get; set; }

        [XmlAttribute]
        public string CtrCode { get; set; }

        [XmlAttribute]
        public string ZipCode { get; set; }

        [XmlAttribute]
        public string City { get; set; }

        [XmlAttribute]
        public string Address { get; set; }

        [XmlAttribute]
        public string StreetName { get; set; }

        [XmlIgnore]
        public int? HouseNumber { get; set; }

        /// <summary>
        /// Same pattern as Customer: the attribute is written only when HouseNumber has a value.
        /// </summary>
        [XmlAttribute("HouseNumber")]
        public int XmlHouseNumber { get { return (this.HouseNumber.Value); } set { this.HouseNumber = (value); } }

        public bool XmlHouseNumberSpecified { get { return this.HouseNumber.HasValue; } }

        [XmlAttribute]
        public string HouseNumberInfo { get; set; }

        [XmlAttribute]
        public string ContactName { get; set; }

        [XmlAttribute]
        public string ContactPhone { get; set; }

        [XmlAttribute]
        public string EmailAddress { get; set; }
    }
}
