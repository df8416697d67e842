/*
 * Current delivery point request: the cached request fields plus a country ISO code.
 */
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class GetDeliveryPointsRequest : CachedRequestBase
    {
        public GetDeliveryPointsRequest()
            : base()
        {

        }

        public string CountryIsoCode { get; set; }
    }
}
