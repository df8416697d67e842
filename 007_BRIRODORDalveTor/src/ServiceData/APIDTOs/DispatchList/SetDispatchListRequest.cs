/*
 * Request that names a client number and the parcel ids for a dispatch list; the constructor
 * starts the id list empty.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class SetDispatchListRequest : APIRequestBase
    {
        #region Constructor

        public SetDispatchListRequest()
        {
            ParcelIdList = new List<int>();
        }

        #endregion // Constructor

        #region Public API

        public int ClientNumber { get; set; }
        public List<int> ParcelIdList { get; set; }

        #endregion // Public API
    }
}
