/*
 * Current locations response, carrying its payload as raw bytes beside the change flag and update
 * time.
 */
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class GetLocationsResponse : CachedResponseBase
    {
        public GetLocationsResponse()
            : base()
        {

        }

        public byte[] Data { get; set; }
    }
}
