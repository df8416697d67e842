/*
 * Describes one service on a parcel by code, free info text and a ServiceKey from the APICommon
 * namespace.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.APICommon;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class ServiceInfo
    {
        #region ctor

        public ServiceInfo()
        { }

        #endregion // ctor

        #region Public  API

        public string Code { get; set; }
        public string Info { get; set; }
        public ServiceKey ServiceKey { get; set; }

        #endregion // Public API
    }
}
