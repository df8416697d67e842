/*
 * Holds the data of one parcel: sender and consignee as ClientData, a list of ServiceData entries,
 * and shipment values such as weight, COD amount and references. ServiceData and ClientData each
 * offer a Clone that copies every property into a new instance. ParcelData exposes its parts
 * through plain properties and derives IsEchoPack from the service list.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace BRIRODOR.DataTypes
{
    public class ServiceData
    {
        public byte SID { get; set; }
        public string GLOID { get; set; }
        public string Params { get; set; }

        /// <summary>
        /// The properties are a byte and strings, and strings are immutable, so the copy cannot be
        /// changed through the source.
        /// </summary>
        public ServiceData Clone()
        {
            return new ServiceData() { SID = SID, GLOID = GLOID, Params = Params };
        }
    }

    public class ClientData
    {
        public string Name { get; set; }
        public string Address { get; set; }
        public string HouseNumber { get; set; }
        public string HouseNumberInfo { get; set; }
        public string City { get; set; }
        public string ZipCode { get; set; }
        public CountryRecord Country { get; set; }
        public string Contact { get; set; }
        public string Phone { get; set; }
        public string Email { get; set; }

        public ClientData Clone()
        {
            // Country is assigned as it stands, so if CountryRecord is a reference type both
            // clients point at the same record.
            return new ClientData()
            {
                Name = Name,
                Address = Address,
                HouseNumber = HouseNumber,
                HouseNumberInfo = HouseNumberInfo,
                City = City,
                ZipCode = ZipCode,
                Country = Country,
                Contact = Contact,
                Phone = Phone,
                Email = Email
            };
        }
    }

    public class ParcelData
    {
        /// <summary>
        /// Both clients and the service list start as empty instances, so a new parcel can be
        /// filled field by field without null checks; the setters still accept null.
        /// </summary>
        private ClientData sender       = new ClientData();
        private ClientData consignee    = new ClientData();

        private List<ServiceData> services = new List<ServiceData>();

        public string ConsignmentID { get; set; }
        public string PclID         { get; set; }
        public string ClientNr      { get; set; }

        public int Nr    { get; set; }
        public int Count { get; set; }

        public string Content { get; set; }

        public decimal Weight { get; set; }
        public decimal COD    { get; set; }

        public string Curr      { get; set; }
        public string CODRef    { get; set; }
        public string ClientRef { get; set; }
        public string Depo      { get; set; }
        public string SortingInfo { get; set; }
        public bool B2C { get; set; }
        public string Driver { get; set; }
        public DateTime Imported { get; set; }

        public ClientData Sender
        {
            get { return sender; }
            set { sender = value; }
        }

        public ClientData Consignee
        {
            get { return consignee; }
            set { consignee = value; }
        }

        public bool IsEchoPack
        {
            get
            {
                // True when at least one service has SID 2 or 3; for example SIDs 1 and 3 give
                // true, while an empty or null list gives false.
                if ( Services != null )
                    return Services.Any( i => i.SID == 2 || i.SID == 3 );

                return false;
            }
        }

        public List<ServiceData> Services
        {
            get { return services; }
            set { services = value; }
        }
    }    
}
