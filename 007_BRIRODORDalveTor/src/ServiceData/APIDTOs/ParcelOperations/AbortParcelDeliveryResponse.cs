/*
 * Reports the result of an abort through a bool and an error list started empty; the flag stays
 * false until it is set.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class AbortParcelDeliveryResponse
    {
        #region ctor

        /// <exclude />
        public AbortParcelDeliveryResponse()
        {
            AbortParcelDeliveryErrors = new List<ErrorInfo>();
        }

        #endregion ctor

        #region Public API

        public bool IsSuccessful { get; set; }

        public List<ErrorInfo> AbortParcelDeliveryErrors { get; set; }

        #endregion //Public API
    }
}
