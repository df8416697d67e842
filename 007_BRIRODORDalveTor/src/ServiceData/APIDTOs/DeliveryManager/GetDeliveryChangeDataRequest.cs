/*
 * Request for the delivery change data of one parcel, identified by parcel number, PIN and token,
 * on top of the inherited credentials.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class GetDeliveryChangeDataRequest : APIRequestBase
    {
        #region ctor

        public GetDeliveryChangeDataRequest()
        { }

        #endregion ctor

        #region Public API

        public long ParcelNumber { get; set; }
        public string PIN { get; set; }
        public string Token { get; set; }

        #endregion Public API
    }
}
