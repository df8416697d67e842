/*
 * Request that carries a DeliveryChangeParcel for the parcel given by number, PIN and token;
 * DeliveryChangeParcel stays null until a caller sets it.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class SetDeliveryChangeDataRequest : APIRequestBase
    {
        #region ctor

        public SetDeliveryChangeDataRequest()
        { }

        #endregion ctor

        #region Public API

        public DeliveryChangeParcel DeliveryChangeParcel { get; set; }
        public long ParcelNumber { get; set; }
        public string PIN { get; set; }
        public string Token { get; set; }

        #endregion Public API
    }
}
