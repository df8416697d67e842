using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    /// <summary>
    /// Result of the delivery change options query; the option and error lists start empty.
    /// </summary>
    public class GetDeliveryChangeDataResponse
    {
        #region ctor

        /// <exclude />
        public GetDeliveryChangeDataResponse()
        {
            AllowedDeliveryChangeOptions = new List<DeliveryChangeType>();
            GetDeliveryChangeDataErrors = new List<ErrorInfo>();
        }

        #endregion ctor

        #region Public API

        /// <summary>
        /// Megadja a lehetséges kézbesítés módosítási lehetőségeket.
        /// </summary>
        public List<DeliveryChangeType> AllowedDeliveryChangeOptions { get; set; }

        /// <summary>
        /// Hivásnál keletkezett hibák listája.
        /// </summary>
        public List<ErrorInfo> GetDeliveryChangeDataErrors { get; set; }

        /// <summary>
        /// A csomagra és a küldő és címzettekre vonatkozó egyéb adatok
        /// </summary>
        public DeliveryManagerParcelData DeliveryManagerParcelData { get; set; }

        #endregion Public API
    }
}
