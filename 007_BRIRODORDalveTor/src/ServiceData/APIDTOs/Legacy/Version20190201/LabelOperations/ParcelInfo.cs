/*
 * Holds a client reference and parcel ID in legacy form, built from the current ParcelInfo by a
 * direct copy of both values.
 */
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ParcelInfo
	{
		public ParcelInfo() { }

		#region Properties

		public string ClientReference { get; set; }

		public int ParcelId { get; set; }

		#endregion

		#region Data mappers
		/// <summary>
		/// Reads latestResponse with no null check, so the caller must pass a non-null ParcelInfo.
		/// </summary>
		public static ParcelInfo MapFromLatest(AHCommon.ParcelInfo latestResponse) 
			=> new ParcelInfo()
			{
				ClientReference = latestResponse.ClientReference, 
				ParcelId = latestResponse.ParcelId,
			};
		#endregion
	}
}
