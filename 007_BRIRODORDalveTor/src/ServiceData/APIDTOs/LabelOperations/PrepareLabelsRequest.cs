/*
 * Request that carries the parcels whose labels are to be prepared, on top of the inherited
 * credentials; the parcel list starts empty.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrepareLabelsRequest : APIRequestBase
    {
        #region ctor

        public PrepareLabelsRequest()
        {
            ParcelList = new List<Parcel>();
        }

        #endregion // ctor

        #region Public api

        public List<Parcel> ParcelList { get; set; }

        #endregion // Public api
    }
}
