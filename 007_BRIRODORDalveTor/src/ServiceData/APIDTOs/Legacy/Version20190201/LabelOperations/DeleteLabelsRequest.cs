/*
 * Carries a legacy request to delete labels by parcel ID and turns it into the current request.
 * Along the way it copies the credentials and client numbers it inherits from APIRequestBase.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class DeleteLabelsRequest : APIRequestBase
	{
		public DeleteLabelsRequest()
		{
			// Starts with an empty list so callers can add IDs without creating one first.
			ParcelIdList = new List<int>();
		}

		#region Properties

		public List<int> ParcelIdList { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// ToList gives the current request its own new lists, so later edits on one side don't
		/// reach the other; a null list stays null.
		/// </summary>
		public AHCommon.DeleteLabelsRequest MapToLatest()
            => new AHCommon.DeleteLabelsRequest()
            {
				ClientNumberList = ClientNumberList?.ToList(),
				ParcelIdList = ParcelIdList?.ToList(),
				Password = Password,
				Username = Username,
			};
		#endregion
	}
}
