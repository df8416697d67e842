/*
 * Requests a pickup at an Address for a given Count within a time window, with free info and a
 * depot sorting string. The window bounds are non-nullable DateTimes, so a bound left unset holds
 * DateTime.MinValue, not null.
 */
using System;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class RequestPickupRequest : APIRequestBase
    {
        #region Constructor

        public RequestPickupRequest()
        { }

        #endregion // Constructor

        #region Public API

        public Address Address { get; set; }
        public int Count { get; set; }
        public string DepotSortingInfo { get; set; }
        public string Info { get; set; }
        public DateTime PickupTimeFrom { get; set; }
        public DateTime PickupTimeTo { get; set; }

        #endregion // Public API
    }
}
