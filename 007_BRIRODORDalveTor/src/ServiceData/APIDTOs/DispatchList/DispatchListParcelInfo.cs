/*
 * One parcel row in a dispatch list: the internal id, parcel number, delivery and pickup address
 * names, and client reference.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Location;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class DispatchListParcelInfo
    {
        #region Constructor

        public DispatchListParcelInfo()
        { }

        #endregion // Constructor

        #region Public API
        
        /// <summary>
        /// Az azonosító adatok, ID(belső azonosító), ParcelNumber(vonalkód), ParcelNumber(vonalkód) ellenőrző számmal
        /// </summary>
        public int ParcelId { get; set; }
        /// <summary>
        /// ParcelNumber is a long and ParcelId is an int; they are separate identifiers and cannot
        /// be used in place of each other.
        /// </summary>
        public long ParcelNumber { get; set; }
        public string DeliveryAddressName { get; set; }
        public string PickupAddressName { get; set; }
        public string ClientReference { get; set; }

        #endregion // Public API
    }
}
