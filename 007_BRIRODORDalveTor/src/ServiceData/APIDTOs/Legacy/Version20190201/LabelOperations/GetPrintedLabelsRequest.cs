/*
 * Carries a legacy request for printed labels: parcel IDs plus print settings. MapToLatest copies
 * them into the current request together with the inherited credentials and client numbers.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class GetPrintedLabelsRequest : APIRequestBase
	{
		public GetPrintedLabelsRequest()
		{
			// Starts with an empty ID list so callers can add IDs directly.
			ParcelIdList = new List<int>();
		}

		#region Properties

		public List<int> ParcelIdList { get; set; }

		public int PrintPosition { get; set; }

		public bool ShowPrintDialog { get; set; }

		public string TypeOfPrinter { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// The print settings pass through unchanged; if they were never set, PrintPosition stays
		/// 0, ShowPrintDialog stays false and TypeOfPrinter stays null.
		/// </summary>
		public AHCommon.GetPrintedLabelsRequest MapToLatest()
            => new AHCommon.GetPrintedLabelsRequest()
            {
				ClientNumberList = ClientNumberList?.ToList(),
				ParcelIdList = ParcelIdList?.ToList(),
				PrintPosition = PrintPosition,
				ShowPrintDialog = ShowPrintDialog,
				TypeOfPrinter = TypeOfPrinter,
				Password = Password,
				Username = Username,
			};
		#endregion
	}
}
