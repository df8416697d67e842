/*
 * Returns the outcome of a print-data request as an ErrorInfo list and a PrintDataInfo list. The
 * constructor creates both lists empty, so a caller can read Count on either without a null check.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class GetPrintDataResponse
    {
        #region Constructors
        public GetPrintDataResponse()
        {
            GetPrintDataErrorList = new List<ErrorInfo>();
            PrintDataInfoList = new List<PrintDataInfo>();
        }
        #endregion Constructors

        public List<ErrorInfo> GetPrintDataErrorList { get; set; }
        public List<PrintDataInfo> PrintDataInfoList { get; set; }
    }
}
