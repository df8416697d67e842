/*
 * Delivery point master record with its coordinates, type flags, payment and drop-off options, and
 * a list of per-day opening entries.
 */
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class DeliveryPoint
    {
        public DeliveryPoint()
        {
            // The opening list starts empty, so a new point has no null list until a caller sets
            // one.
            DeliveryPointOpeningList = new List<DeliveryPointOpening>();
        }

        public bool CardPaymentAllowed { get; set; }

        public List<DeliveryPointOpening> DeliveryPointOpeningList { get; set; }

        /// <summary>
        /// A flags value, so a Depot (3) also tests true for ParcelShop and for ParcelLocker.
        /// </summary>
        public DeliveryPointType DeliveryPointType { get; set; }

        public bool Dropoffpoint { get; set; }

        public string Id { get; set; }

        public decimal Latitude { get; set; }

        public decimal Longitude { get; set; }

        public string Matchcode { get; set; }

        public string PickupTime { get; set; }

        public string VendorURL { get; set; }
    }
}
