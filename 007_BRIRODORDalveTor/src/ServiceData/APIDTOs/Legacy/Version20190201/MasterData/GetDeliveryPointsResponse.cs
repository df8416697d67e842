/*
 * Gives the delivery-points result its legacy shape: the raw data bytes plus the error and change
 * fields from CachedResponseBase, all filled from the current response.
 */
using System;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.MasterData
{
	public class GetDeliveryPointsResponse : CachedResponseBase
	{
        public GetDeliveryPointsResponse() { }

		#region Properties

        public byte[] Data { get; set; }
		#endregion

		#region Data mappers

		/// <summary>
		/// A null latestResponse gives ErrorCode 0, IsChanged false, null Data and
		/// ErrorDescription, and LastUpdateTime equal to new DateTime(), which is
		/// DateTime.MinValue.
		/// </summary>
		public static GetDeliveryPointsResponse MapFromLatest(AHCommon.GetDeliveryPointsResponse latestResponse)
			=> new GetDeliveryPointsResponse()
			{
				ErrorCode = latestResponse?.ErrorCode ?? 0,
			    ErrorDescription = latestResponse?.ErrorDescription,
			    Data = latestResponse?.Data,
			    IsChanged = latestResponse?.IsChanged ?? false,
			    LastUpdateTime = latestResponse?.LastUpdateTime ?? new DateTime()
            };
		#endregion
	}
}
