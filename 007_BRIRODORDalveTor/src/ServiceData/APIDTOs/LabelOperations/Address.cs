/*
 * Holds one postal address with contact details as plain settable strings. The shown Parcel uses
 * it for both DeliveryAddress and PickupAddress, and DeliveryPoint uses it for its location.
 * Nothing here validates input, so any property may stay null.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class Address
    {
        #region Constructors
        public Address()
        {
        }
        #endregion Constructors

        public string City { get; set; }

        public string ContactEmail { get; set; }

        public string ContactName { get; set; }

        public string ContactPhone { get; set; }

        public string CountryIsoCode { get; set; }

        public string HouseNumber { get; set; }

        public string HouseNumberInfo { get; set; }

        public string Name { get; set; }

        public string Street { get; set; }

        public string ZipCode { get; set; }
    }
}
