/*
 * Returns delivery points as a raw byte array in Data, alongside the members inherited from
 * CachedResponseBase.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class GetDeliveryPointsResponse : CachedResponseBase
    {
        #region Constructors
        public GetDeliveryPointsResponse()
        {
        }
        #endregion Constructors
        public byte[] Data { get; set; }
    }
}
