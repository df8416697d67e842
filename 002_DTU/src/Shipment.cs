namespace DTU
{
	using System.Xml.Serialization;





    /// <summary>
    /// A shipment with its parcels, listed both by parcel ID and as full Parcel elements, plus a
    /// parcel count.
    /// </summary>
    public class Shipment : ParcelBase
    {
        public long[] PclIDs { get; set; }

        public Parcel[] Parcels { get; set; }

        [XmlAttribute]
        public int PCount { get; set; }

        [XmlIgnore]
        public bool InternalData { get; set; }
    }
}
