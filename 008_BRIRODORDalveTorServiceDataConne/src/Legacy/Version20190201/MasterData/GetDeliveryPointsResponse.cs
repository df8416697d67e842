/*
 * Legacy delivery point response built from the current response type, keeping the raw data bytes,
 * change flag and update time.
 */
using System;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Legacy.Version20190201.MasterData
{
    public class GetDeliveryPointsResponse: CachedResponseBase
    {
        public GetDeliveryPointsResponse()
        : base()
        {

        }

        public byte[] Data { get; set; }

        /// <summary>
        /// A null input is accepted: Data becomes null, IsChanged false and LastUpdateTime
        /// default(DateTime), which is DateTime.MinValue; otherwise the same data array is reused,
        /// not copied.
        /// </summary>
        public static GetDeliveryPointsResponse MapFromLatest(BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.GetDeliveryPointsResponse latestResponse)
        {
            return new GetDeliveryPointsResponse()
            {
                Data = latestResponse?.Data,
                IsChanged = latestResponse?.IsChanged ?? false,
                LastUpdateTime = latestResponse?.LastUpdateTime ?? default(DateTime)
            };
        }
    }
}
