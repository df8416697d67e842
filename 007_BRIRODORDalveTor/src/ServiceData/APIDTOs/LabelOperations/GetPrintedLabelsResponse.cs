/*
 * Returns printed labels as a single byte array in Labels, alongside per-parcel PrintDataInfo
 * entries and an error list. Both lists start empty, but Labels stays null until it is set, so
 * check it before writing it out.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class GetPrintedLabelsResponse
    {
        #region Constructors
        public GetPrintedLabelsResponse()
        {
            GetPrintedLabelsErrorList = new List<ErrorInfo>();
            PrintDataInfoList = new List<PrintDataInfo>();
        }

        #endregion Constructors

        public List<ErrorInfo> GetPrintedLabelsErrorList { get; set; }

        public byte[] Labels { get; set; }

        public List<PrintDataInfo> PrintDataInfoList { get; set; }
    }
}
