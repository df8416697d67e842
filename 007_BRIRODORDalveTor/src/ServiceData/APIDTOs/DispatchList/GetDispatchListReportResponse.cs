/*
 * Returns a dispatch list report as raw PDF bytes along with an error list; the byte array stays
 * null unless it is filled, and the error list starts empty.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class GetDispatchListReportResponse
    {
        #region Constructor

        public GetDispatchListReportResponse()
        {
            DispatchListReportErrorList = new List<ErrorInfo>();
        }

        #endregion // Constructor

        #region Public API

        public byte[] DispatchListReportPdf { get; set; }
        public List<ErrorInfo> DispatchListReportErrorList { get; set; }

        #endregion // Public API
    }
}
