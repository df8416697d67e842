/*
 * Returns location master data as an uninterpreted byte array in Data, next to the members from
 * CachedResponseBase.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class GetLocationsResponse : CachedResponseBase
    {
        #region Constructors
        public GetLocationsResponse()
        {
        }
        #endregion Constructors

        public byte[] Data { get; set; }
    }
}
