/*
 * One parcel of a shipment, with its own ID and label.
 */
namespace DTU
{
	using System.Xml.Serialization;


	public class Parcel : ParcelBase
    {
        [XmlAttribute]
        public long PclID { get; set; }

        [XmlAttribute]
        public string Label { get; set; }

        /// <summary>
        /// Ignored because Shipment.Parcels points back here and XmlSerializer cannot serialize
        /// circular references; deserialization leaves it null.
        /// </summary>
        [XmlIgnore]
        public Shipment ParentShipment { get; set; }
    }
}
