/*
 * Gathers what the delivery manager shows about one parcel: client data and reference, delivery
 * address, the ParcelCod object, PIN, planned date, weight, services and tracking entries. The
 * constructor starts the service and track lists empty. The address, ParcelCod, planned date and
 * weight stay null until they are filled.
 */
using System;
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Location;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Parcel;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class DeliveryManagerParcelData
    {
        #region ctor

        public DeliveryManagerParcelData()
        {
            ServiceInfoList = new List<ServiceInfo>();
            TrackTraceInfoList = new List<TrackTraceInfo>();
        }

        #endregion // ctor

        #region Public API

        public string PickupAddressName { get; set; }
        public string ClientName { get; set; }
        public int ClientNumber { get; set; }
        public string ClientReference { get; set; }
        public Address DeliveryAddress { get; set; }
        /// <summary>
        /// false - No
        /// true - yes
        /// </summary>
        public string DepositPermission { get; set; }
        public ParcelCod ParcelCod { get; set; }
        public long ParcelNumber { get; set; }
        public string PIN { get; set; }
        public DateTime? PlannedDeliveryDate { get; set; }
        public List<ServiceInfo> ServiceInfoList { get; set; }
        public List<TrackTraceInfo> TrackTraceInfoList { get; set; }
        /// <summary>
        /// Weight is nullable, so null means no weight is set, which is different from zero.
        /// </summary>
        public decimal? Weight { get; set; }
        public bool HasSlaveParcel { get; set; }

        #endregion // Public API
    }
}
