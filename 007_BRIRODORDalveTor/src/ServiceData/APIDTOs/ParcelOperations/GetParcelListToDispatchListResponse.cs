/*
 * Returns parcel rows for a dispatch list as DispatchListParcelInfo entries, with any errors
 * beside them; the constructor starts both lists empty, so neither is null on a freshly built
 * response.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class GetParcelListToDispatchListResponse
    {
        #region Constructor

        public GetParcelListToDispatchListResponse()
        {
            ParcelListToDispatchListErrors = new List<ErrorInfo>();
            ParcelInfoList = new List<DispatchListParcelInfo>();
        }

        #endregion // Constructor

        #region Public API

        public List<ErrorInfo> ParcelListToDispatchListErrors { get; set; }
        public List<DispatchListParcelInfo> ParcelInfoList { get; set; }

        #endregion // Public API
    }
}
