/*
 * Carries a legacy print-data request that can hold parcel IDs and full Parcel objects.
 * MapToLatest copies the inherited credentials and client numbers and converts each Parcel to the
 * current type.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class GetPrintDataRequest : APIRequestBase
	{
		public GetPrintDataRequest()
		{
			// Both lists start empty so callers can fill either one without a null check.
			ParcelIdList = new List<int>();
			ParcelList = new List<Parcel>();
		}

		#region Properties

		public List<int> ParcelIdList { get; set; }
		
		public List<Parcel> ParcelList { get; set; }

		#endregion

		#region Data mappers

		public AHCommon.GetPrintDataRequest MapToLatest()
            => new AHCommon.GetPrintDataRequest()
            {
				ClientNumberList = ClientNumberList?.ToList(),
				ParcelIdList = ParcelIdList?.ToList(),
                ParcelList = ParcelList?.Select(it => it.MapToLatest()).ToList(),
				Password = Password,
				Username = Username,
			};
		#endregion
	}
}
