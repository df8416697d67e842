/*
 * One status entry of a parcel: its code, description and extra info, the depot city and number,
 * and the time the status was set.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class ParcelStatus
    {
        #region ctor

        public ParcelStatus()
        { }

        #endregion // ctor

        #region Public

        public string DepotCity { get; set; }
        public string DepotNumber { get; set; }
        public string StatusCode { get; set; }
        public DateTime StatusDate { get; set; }
        public string StatusDescription { get; set; }
        public string StatusInfo { get; set; }

        #endregion // Public
    }
}
