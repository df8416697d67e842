/*
 * Defines the root XML document, which bundles shipments and pickup requests with metadata about
 * the sender, the application and the request.
 */
namespace DTU
{
	using System.Xml.Serialization;

	using System;

	/// <summary>
	/// Where the data comes from; sent as its number in DTU.DataSource.
	/// </summary>
	public enum ServiceMode
	{
		OLMAXDB
	}

	public class DTU
    {
        /// <summary>
        /// Stored as a byte, so a ServiceMode value must be cast to fit; OLMAXDB, the first member,
        /// is 0.
        /// </summary>
        [XmlAttribute]
        public byte DataSource { get; set; }

        [XmlAttribute]
        public string EmailAddress { get; set; }

        [XmlAttribute]
        public string Version { get; set; }

        [XmlAttribute]
        public string AppVersion { get; set; }

        [XmlAttribute]
        public DateTime Created { get; set; }

        [XmlAttribute]
        public string OS { get; set; }
        
        [XmlAttribute]
        public string RequestType { get; set; }
        
        [XmlAttribute]
        public string MethodName { get; set; }

        /// <summary>
        /// With no array attributes, XmlSerializer writes this as a Shipments element wrapping one
        /// Shipment element per item, and leaves it out when null.
        /// </summary>
        public Shipment[] Shipments { get; set; }

        [XmlAttribute]
        public bool ForwardedData { get; set; }

        public PickupRequest[] PickupRequests { get; set; }
    }
}
