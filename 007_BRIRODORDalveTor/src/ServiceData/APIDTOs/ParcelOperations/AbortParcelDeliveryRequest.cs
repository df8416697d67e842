/*
 * Request that names one parcel by its number for aborting delivery, on top of the inherited
 * credentials.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class AbortParcelDeliveryRequest : APIRequestBase
    {
        #region ctor

        public AbortParcelDeliveryRequest()
        { }

        #endregion ctor

        #region Public API

        public long ParcelNumber { get; set; }

        #endregion Public API
    }
}
