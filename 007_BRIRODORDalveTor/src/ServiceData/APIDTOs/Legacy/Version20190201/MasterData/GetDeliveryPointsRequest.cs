/*
 * Carries a legacy request for delivery points in one country, and maps it to the current request.
 * It brings along LastUpdateTime and the credentials it inherits from CachedRequestBase.
 */
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.MasterData
{
    public class GetDeliveryPointsRequest : CachedRequestBase
	{
		public GetDeliveryPointsRequest() { }

		#region Properties

		public string CountryIsoCode { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// LastUpdateTime passes through unchanged, together with the country code, and the client
		/// numbers are copied into a new list.
		/// </summary>
		public AHCommon.GetDeliveryPointsRequest MapToLatest() 
			=> new AHCommon.GetDeliveryPointsRequest()
			{
				ClientNumberList = ClientNumberList?.ToList(),
				CountryIsoCode = CountryIsoCode,
				LastUpdateTime = LastUpdateTime,
				Password = Password,
				Username = Username,
			};

		#endregion
	}
}
