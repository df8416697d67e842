/*
 * Carries a legacy request to change a parcel's cash-on-delivery amount, and maps it to the
 * current request along with the inherited credentials and client numbers.
 */
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class ModifyCODRequest : APIRequestBase
    {
        public ModifyCODRequest() { }

        #region Properties

		/// <summary>
		/// Not nullable, so an amount that was never set reaches the current request as 0.
		/// </summary>
		public decimal CODAmount { get; set; }

		/// <summary>
		/// ParcelId and ParcelNumber are both nullable and both passed on as they are; nothing here
		/// checks which one is set.
		/// </summary>
		public int? ParcelId { get; set; }

        public long? ParcelNumber { get; set; }

        #endregion

        #region Data mappers

        public AHCommon.ModifyCODRequest MapToLatest()
            => new AHCommon.ModifyCODRequest()
            {
                ClientNumberList = ClientNumberList?.ToList(),
                CODAmount = CODAmount,
                ParcelId = ParcelId,
                ParcelNumber = ParcelNumber,
                Password = Password,
                Username = Username,
            };

        #endregion Data mappers
    }
}
