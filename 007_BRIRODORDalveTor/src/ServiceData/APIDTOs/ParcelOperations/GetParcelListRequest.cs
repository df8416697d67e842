/*
 * Filters a parcel list by pickup and print date ranges; every bound is nullable, so any of the
 * four can be left unset.
 */
using System;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class GetParcelListRequest : APIRequestBase
    {
        #region Constructor

        public GetParcelListRequest()
        { }

        #endregion // Constructor

        #region Public API

        public DateTime? PickupDateFrom { get; set; }
        public DateTime? PickupDateTo { get; set; }
        public DateTime? PrintDateFrom { get; set; }
        public DateTime? PrintDateTo { get; set; }

        #endregion // Public API
    }
}
