/*
 * Gives the delete-labels result its legacy shape and is built only from the current response.
 * Errors pass through as they are, and each successfully deleted entry is converted by
 * SuccessfullyDeleted.MapFromLatest.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class DeleteLabelsResponse
	{
		public DeleteLabelsResponse()
		{
			// Both lists start empty, so a response built directly never exposes null collections.
			DeleteLabelsErrorList = new List<ErrorInfo>();
			SuccessfullyDeletedList = new List<SuccessfullyDeleted>();
		}

		#region Properties

		public List<ErrorInfo> DeleteLabelsErrorList { get; set; }

		public List<SuccessfullyDeleted> SuccessfullyDeletedList { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// If latestData is null, both lists come out null rather than empty, because the
		/// initializer overwrites the lists the constructor created.
		/// </summary>
		public static DeleteLabelsResponse MapFromLatest(AHCommon.DeleteLabelsResponse latestData)
            => new DeleteLabelsResponse()
            {
				DeleteLabelsErrorList = latestData?.DeleteLabelsErrorList,
				SuccessfullyDeletedList = latestData?.SuccessfullyDeletedList
					.Select(it => SuccessfullyDeleted.MapFromLatest(it))
					.ToList(),
			};
		#endregion
	}
}
