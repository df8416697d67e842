/*
 * Gives the printed-labels result its legacy shape, built from the current response. It holds the
 * label bytes, any errors, and print-data entries that PrintDataInfo.MapFromLatest converts.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class GetPrintedLabelsResponse
	{
		public GetPrintedLabelsResponse()
		{
			GetPrintedLabelsErrorList = new List<ErrorInfo>();
			PrintDataInfoList = new List<PrintDataInfo>();
		}

		#region Properties

		public List<ErrorInfo> GetPrintedLabelsErrorList { get; set; }

		/// <summary>
		/// Holds raw bytes taken from the current response; nothing here reads or changes them.
		/// </summary>
		public byte[] Labels { get; set; }

		public List<PrintDataInfo> PrintDataInfoList { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// A null latestResponse gives null for all three properties, so the empty lists from the
		/// constructor are replaced. The errors are copied into a new list, and each PrintDataInfo
		/// is converted in order.
		/// </summary>
		public static GetPrintedLabelsResponse MapFromLatest(AHCommon.GetPrintedLabelsResponse latestResponse) 
			=> new GetPrintedLabelsResponse()
			{
				GetPrintedLabelsErrorList = latestResponse?.GetPrintedLabelsErrorList?.ToList(),
				Labels = latestResponse?.Labels,
                PrintDataInfoList = latestResponse?.PrintDataInfoList
                    .Select(it => PrintDataInfo.MapFromLatest(it))
                    .ToList(),
            };
		#endregion
	}
}
