/*
 * Returns print data for the listed parcels as PrintDataInfo entries along with any errors, and
 * the constructor starts both lists empty so they can be appended to directly.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class GetParcelListResponse
    {
        #region Constructor

        public GetParcelListResponse()
        {
            GetParcelListErrors = new List<ErrorInfo>();
            PrintDataInfoList = new List<PrintDataInfo>();
        }

        #endregion // Constructor

        #region Public API

        public List<ErrorInfo> GetParcelListErrors { get; set; }
        public List<PrintDataInfo> PrintDataInfoList { get; set; }

        #endregion // Public API
    }
}
