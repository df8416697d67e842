/*
 * Reports a delete-labels call as two lists, one of errors and one of successfully deleted
 * parcels. Both start empty, so readers can enumerate them without a null check unless a setter
 * later replaces one with null.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class DeleteLabelsResponse
    {
        #region Constructors
        public DeleteLabelsResponse()
        {
            DeleteLabelsErrorList = new List<ErrorInfo>();
            SuccessfullyDeletedList = new List<SuccessfullyDeleted>();
        }
        #endregion Constructors

        public List<ErrorInfo> DeleteLabelsErrorList { get; set; }

        public List<SuccessfullyDeleted> SuccessfullyDeletedList { get; set; }
    }
}
