/*
 * Current delivery point response, carrying its payload as raw bytes beside the change flag and
 * update time.
 */
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class GetDeliveryPointsResponse : CachedResponseBase
    {
        public GetDeliveryPointsResponse()
        : base()
        {

        }

        public byte[] Data { get; set; }
    }
}
