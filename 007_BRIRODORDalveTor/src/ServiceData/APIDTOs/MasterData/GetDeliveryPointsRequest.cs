/*
 * Requests delivery points for one country by CountryIsoCode, with the remaining request members
 * coming from CachedRequestBase.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class GetDeliveryPointsRequest : CachedRequestBase
    {
        #region Constructors
        public GetDeliveryPointsRequest()
        {
        }
        #endregion Constructors

        public string CountryIsoCode { get; set; }
    }
}
