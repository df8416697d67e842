/*
 * Result shape for a batch status query: one ParcelStatuses entry per parcel plus a separate error
 * list. Both constructors create their lists, so a fresh response or entry reports empty
 * collections rather than null, and callers can Add without checks. Unlike the other responses
 * here, this class has no base type.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.ParcelOperations
{
    public class GetParcelListStatusesResponse
    {
        public GetParcelListStatusesResponse()
        {
            ParcelList = new List<ParcelStatuses>();
            GetParcelListStatusesErrors = new List<ErrorInfo>();
        }

        public List<ParcelStatuses> ParcelList { get; set; }
        public List<ErrorInfo> GetParcelListStatusesErrors { get; set; }
    }

    public class ParcelStatuses
    {
        public ParcelStatuses()
        {
            ParcelStatusList = new List<ParcelStatus>();
        }

        public int ClientNumber { get; set; }
        public string ClientReference { get; set; }
        public string DeliveryCountryCode { get; set; }
        public string DeliveryZipCode { get; set; }
        public long ParcelNumber { get; set; }
        public List<ParcelStatus> ParcelStatusList { get; set; }
        /// <summary>
        /// POD and Weight are both nullable, so a missing value is null rather than an empty array
        /// or zero.
        /// </summary>
        public byte[] POD { get; set; }
        public decimal? Weight { get; set; }
    }
}
