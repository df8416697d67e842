/*
 * Response that holds only an error list, which the constructor starts empty; there is no separate
 * success flag beside it.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class SetDeliveryChangeDataResponse
    {
        #region ctor

        /// <exclude />
        public SetDeliveryChangeDataResponse()
        {
            SetDeliveryChangeDataErrors = new List<ErrorInfo>();
        }

        #endregion ctor

        #region Public API

        /// <summary>
        /// Hivásnál keletkezett hibák listája.
        /// </summary>
        public List<ErrorInfo> SetDeliveryChangeDataErrors { get; set; }

        #endregion Public API
    }
}
