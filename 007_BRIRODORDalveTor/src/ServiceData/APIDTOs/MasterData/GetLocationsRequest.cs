/*
 * Requests location master data for one country by CountryIsoCode. Its other request members come
 * from CachedRequestBase.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class GetLocationsRequest : CachedRequestBase
    {
        #region Constructors
        public GetLocationsRequest()
        {
        }
        #endregion Constructors

        public string CountryIsoCode { get; set; }
    }
}
