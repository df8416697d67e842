/*
 * Holds the fields that Shipment and Parcel share: sender IDs, pickup date, the From and To
 * parties, COD details and ordered services. Each nullable value is a property hidden from XML
 * plus a non-nullable Xml-prefixed proxy that carries the attribute name and an XmlXxxSpecified
 * flag. XmlSerializer writes the attribute only when the flag is true, and setting the proxy while
 * reading fills the nullable property. Code should read and write the nullable properties, because
 * each proxy getter calls .Value and throws when the value is null.
 */
namespace DTU
{
	using System.Xml.Serialization;

	using System;

    public abstract class ParcelBase
    {
        [XmlIgnore]
        public int? SenderID { get; set; }

        [XmlAttribute("SenderID")]
        public int XmlSenderID { get { return (this.SenderID.Value); } set { this.SenderID = (value); } }

        public bool XmlSenderIDSpecified { get { return this.SenderID.HasValue; } }

        [XmlIgnore]
        public int? ExpSenderID { get; set; }

        [XmlAttribute("ExpSenderID")]
        public int XmlExpSenderID { get { return (this.ExpSenderID.Value); } set { this.ExpSenderID = (value); } }

        public bool XmlExpSenderIDSpecified { get { return this.ExpSenderID.HasValue; } }

        [XmlIgnore]
        public int? GAPID { get; set; }

        [XmlAttribute("GAPID")]
        public int XmlGAPID { get { return (this.GAPID.Value); } set { this.GAPID = (value); } }

        public bool XmlGAPIDSpecified { get { return this.GAPID.HasValue; } }

        [XmlIgnore]
        public DateTime? PickupDate { get; set; }

        [XmlAttribute("PickupDate")]
        public DateTime XmlPickupDate { get { return (this.PickupDate.Value); } set { this.PickupDate = (value); } }

        public bool XmlPickupDateSpecified { get { return this.PickupDate.HasValue; } }

        /// <summary>
        /// Written as child elements named From and To, each with Customer's attributes; a null
        /// party is left out.
        /// </summary>
        public Customer From { get; set; }

        public Customer To { get; set; }

        [XmlAttribute]
        public string ClientRef { get; set; }

        [XmlAttribute]
        public string Content { get; set; }

        [XmlAttribute]
        public string Depo { get; set; }

        [XmlAttribute]
        public string SortingInfo { get; set; }

        [XmlAttribute]
        public bool B2C { get; set; }

        [XmlAttribute]
        public string Driver { get; set; }

        [XmlIgnore]
        public decimal? CODAmount { get; set; }

        [XmlAttribute("CODAmount")]
        public decimal XmlCODAmount { get { return (this.CODAmount.Value); } set { this.CODAmount = (value); } }

        public bool XmlCODAmountSpecified { get { return this.CODAmount.HasValue; } }

        [XmlAttribute]
        public string CODCurr { get; set; }

        [XmlAttribute]
        public string CODRef { get; set; }

        [XmlAttribute]
        public string CODBankAccount { get; set; }

        /// <summary>
        /// Written as a Services element with one Service child per item.
        /// </summary>
        public Service[] Services { get; set; }

        [XmlAttribute]
        public bool IsDeleted { get; set; }

        [XmlAttribute]
        public string SenderIdentityCardNumber { get; set; }
    }
}
