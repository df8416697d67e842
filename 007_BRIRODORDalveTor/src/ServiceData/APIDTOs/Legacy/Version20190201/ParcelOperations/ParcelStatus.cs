/*
 * Holds one legacy status entry with depot, code, date, description and info. It is built from the
 * current ParcelStatus by a direct copy of each value.
 */
using System;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class ParcelStatus
	{
		#region Properties

		public string DepotCity { get; set; }

		public string DepotNumber { get; set; }

		public string StatusCode { get; set; }
		
		/// <summary>
		/// Not nullable, so every status carries a date; if it is never set, it is
		/// DateTime.MinValue.
		/// </summary>
		public DateTime StatusDate { get; set; }

		public string StatusDescription { get; set; }

		public string StatusInfo { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// Reads latestData with no null check. GetParcelStatusResponse.MapFromLatest calls it once
		/// for each entry in its status list.
		/// </summary>
		public static ParcelStatus MapFromLatest(AHCommon.ParcelStatus latestData)
            => new ParcelStatus()
            {
				DepotCity = latestData.DepotCity,
				DepotNumber = latestData.DepotNumber,
				StatusCode = latestData.StatusCode,
				StatusDate = latestData.StatusDate,
				StatusDescription = latestData.StatusDescription,
				StatusInfo = latestData.StatusInfo,
            };
		#endregion
	}
}
