/*
 * Gives one parcel's status result its legacy shape: identifying fields, proof-of-delivery bytes,
 * weight, errors and a status history. MapFromLatest builds it from the current response and
 * converts each status entry with ParcelStatus.MapFromLatest.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class GetParcelStatusResponse
	{
		public GetParcelStatusResponse()
		{
			// Both lists start empty so a response built directly has no null collections.
			GetParcelStatusErrors = new List<ErrorInfo>();
			ParcelStatusList = new List<ParcelStatus>();
		}

		#region Properties
		
		public List<ErrorInfo> GetParcelStatusErrors { get; set; }

		public string ClientReference { get; set; }

		public string DeliveryCountryCode { get; set; }

		public string DeliveryZipCode { get; set; }
		
		public long ParcelNumber { get; set; }

		public byte[] POD { get; set; }

		public List<ParcelStatus> ParcelStatusList { get; set; }

		/// <summary>
		/// Nullable, so a missing weight stays null instead of becoming 0.
		/// </summary>
		public double? Weight { get; set; }

		#endregion

		#region Data mappers

        /// <summary>
        /// Each property uses ?. on latestResponse, so a null response gives null strings, lists
        /// and bytes, with ParcelNumber set to 0 by the ?? fallback.
        /// </summary>
        public static GetParcelStatusResponse MapFromLatest(AHCommon.GetParcelStatusResponse latestResponse)
        {
            return new GetParcelStatusResponse()
            {
                GetParcelStatusErrors = latestResponse?.GetParcelStatusErrors?.ToList(),
                ClientReference = latestResponse?.ClientReference,
                DeliveryCountryCode = latestResponse?.DeliveryCountryCode,
                DeliveryZipCode = latestResponse?.DeliveryZipCode,
                ParcelNumber = latestResponse?.ParcelNumber ?? 0,
                POD = latestResponse?.POD,
                Weight = latestResponse?.Weight,
				ParcelStatusList = latestResponse?.ParcelStatusList
					.Select(it => ParcelStatus.MapFromLatest(it))
					.ToList(),
			};
		}
		#endregion
	}
}
