/*
 * Legacy locations response built from the current response type, keeping the raw data bytes,
 * change flag and update time.
 */
using System;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Legacy.Version20190201.MasterData
{
    public class GetLocationsResponse: CachedResponseBase
    {
        public GetLocationsResponse()
            : base()
        {

        }

        public byte[] Data { get; set; }

        /// <summary>
        /// A null input yields null Data, IsChanged false and LastUpdateTime DateTime.MinValue;
        /// otherwise the same data array is reused, not copied.
        /// </summary>
        public static GetLocationsResponse MapFromLatest(BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.GetLocationsResponse latestResponse)
        {
            return new GetLocationsResponse()
            {
                Data = latestResponse?.Data,
                IsChanged = latestResponse?.IsChanged ?? false,
                LastUpdateTime = latestResponse?.LastUpdateTime ?? default(DateTime)
            };
        }
    }
}
