/*
 * Returns per-parcel info and the errors from label preparation, with both lists started empty.
 * The error property is a list despite its singular name, so several errors can be returned at
 * once.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrepareLabelsResponse
    {
        #region ctor

        public PrepareLabelsResponse()
        {
            ParcelInfoList = new List<ParcelInfo>();
            PrepareLabelsError = new List<ErrorInfo>();
        }

        #endregion // ctor

        #region Public api

        public List<ParcelInfo> ParcelInfoList { get; set; }
        public List<ErrorInfo> PrepareLabelsError { get; set; }

        #endregion Public api
    }
}
