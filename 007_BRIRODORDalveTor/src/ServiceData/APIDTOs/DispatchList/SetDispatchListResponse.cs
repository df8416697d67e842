/*
 * Returns the formatted id and the PDF report of a dispatch list along with any errors; the
 * constructor creates only the error list.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class SetDispatchListResponse
    {
        #region Constructor

        public SetDispatchListResponse()
        {
            DispatchListErrorList = new List<ErrorInfo>();
        }

        #endregion // Constructor

        #region Public API

        public string FormattedId { get; set; }
        public byte[] DispatchListReportPdf { get; set; }
        public List<ErrorInfo> DispatchListErrorList { get; set; }

        #endregion // Public API
    }
}
