/*
 * Response that carries only an error list, which the constructor starts empty; there is no
 * separate success flag.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class RequestPickupResponse
    {
        #region Constructor

        public RequestPickupResponse()
        {
            RequestPickupErrors = new List<ErrorInfo>();
        }

        #endregion // Constructor

        #region Public API

        public List<ErrorInfo> RequestPickupErrors { get; set; }

        #endregion // Public API
    }
}
