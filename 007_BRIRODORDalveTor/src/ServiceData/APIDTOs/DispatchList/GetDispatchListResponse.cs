/*
 * Returns the dispatch lists found along with any errors; the constructor starts both lists empty,
 * so callers can iterate them without first checking for null.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class GetDispatchListResponse
    {
        #region Constructor

        public GetDispatchListResponse()
        {
            DispatchListResultItemList = new List<DispatchList>();
            DispatchListErrorList = new List<ErrorInfo>();
        }

        #endregion // Constructor
        
        #region Public API

        public List<DispatchList> DispatchListResultItemList { get; set; }
        public List<ErrorInfo> DispatchListErrorList { get; set; }

        #endregion // Public API
    }
}
