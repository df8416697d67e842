/*
 * Carries the parcel ids whose labels are to be deleted, together with the members that
 * APIRequestBase adds.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class DeleteLabelsRequest : APIRequestBase
    {
        #region Constructors
        public DeleteLabelsRequest()
        {
            // The list starts empty, so callers can add ids without a null check.
            ParcelIdList = new List<int>();
        }
        #endregion Constructors

        public List<int> ParcelIdList { get; set; }
    }
}
