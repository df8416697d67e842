/*
 * Gives the print-data result its legacy shape, built from the current response. The error list is
 * copied, and each print-data entry is converted by PrintDataInfo.MapFromLatest.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class GetPrintDataResponse
	{
		public GetPrintDataResponse()
		{
			GetPrintDataErrorList = new List<ErrorInfo>();
			// These empty lists survive only when the object is built directly, because
			// MapFromLatest replaces both of them.
			PrintDataInfoList = new List<PrintDataInfo>();
		}

		#region Properties

		public List<ErrorInfo> GetPrintDataErrorList { get; set; }

		public List<PrintDataInfo> PrintDataInfoList { get; set; }

        #endregion

        #region Data mappers

        /// <summary>
        /// Each ?. stops at the first null, so a null response or a null list yields null here
        /// instead of an empty list. Otherwise the errors land in a new list, and every
        /// PrintDataInfo is converted in order.
        /// </summary>
        public static GetPrintDataResponse MapFromLatest(AHCommon.GetPrintDataResponse latestResponse) 
            => new GetPrintDataResponse()
            {
                GetPrintDataErrorList = latestResponse?.GetPrintDataErrorList?.ToList(),
                PrintDataInfoList = latestResponse?.PrintDataInfoList
                    ?.Select(it => PrintDataInfo.MapFromLatest(it))
                    .ToList(),
            };
        #endregion
    }
}
